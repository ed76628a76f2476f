' Event handlers for the product maintenance form: deleting a product, exporting the product grid
' to Excel, deleting a federal tax validity period, removing a supplier-product relationship,
' filling the relationship fields from the grid, and opening the Excel-import, synchronisation and
' import/export windows. Handlers that change data first check form-level state (historic-server
' flag, ManutencaoProibida, permission strings or a Seguranca screen check) and exit before any
' write if a check fails. The shared connection strings and IndAtiv flow from the form into
' Produtos, ProdutoEmitente or the child forms. After a successful write, the handler reloads the
' affected grid.
Imports System.Data.OleDb

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guards run in a fixed order: historic server, blocked maintenance inbox, no product
    ''' selected, product already used in SPED, then the deletion reason. Any failure shows a
    ''' message and exits before a Produtos object is created, so nothing is written.
    ''' </summary>
    Private Sub btnExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btnExcluir.Click
        Dim Msg As String
        Dim objProduto As Produtos
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If
        If ManutencaoProibida = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & vbNewLine & _
                                  "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If
        If txtProduto.Text.Trim.Length = 0 Then
            MsgBox("Selecione Um Produto Para a Exclusão", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If
        ' This compares the exact label caption, so the guard only fires if the label text
        ' elsewhere is set to precisely this string, including accents and spacing.
        If lblJaUsadoSPED.Text = "Já usado SPED: SIM" Then
            MsgBox("Produto Ja Foi Utilizado na Movimentação SPED. Impossível a Exclusão!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        Dim MotivoExclusao As String = ""
        ' InputBox returns an empty string when the user presses Cancel, so cancelling takes the
        ' same "reason not given" exit as leaving the box blank.
        MotivoExclusao = InputBox("Entre com o Motivo", "MOTIVO EXCLUSÃO PRODUTO")
        If MotivoExclusao.Trim.Length = 0 Then
            MsgBox("Motivo Não Informado", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        ' The limit is measured on the trimmed text, so 450 visible characters pass and 451 are
        ' rejected.
        If MotivoExclusao.Trim.Length > 450 Then
            MsgBox("Motivo deve ter no maximo 450 caracteres!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' The object gets all three connection strings and is filled from the form controls.
        ' FlagJaUsadoSPED receives the whole label caption, not a Boolean.
        objProduto = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        objProduto.ProdutoRegistroSped = txtProdutoRegistroSped.Text
        objProduto.Produto = txtProduto.Text
        objProduto.Descricao = txtDescricao.Text
        objProduto.TextoMotivo = MotivoExclusao
        objProduto.FlagJaUsadoSPED = lblJaUsadoSPED.Text

        Msg = "ALERTA:" & vbNewLine
        Msg = Msg & vbNewLine & "Será Eliminado informações ref. a Dados Gerais, Impostos, EANs Relacionados, Produtos Emitentes Relacionados." & vbNewLine
        Msg = Msg & vbNewLine & "Se o Produto ja foi utilizado em Relacionamentos de Itens de Notas Fiscais os mesmos permanecerão. Voce deverá efetuar a revalidação para a troca do Produto" & vbNewLine
        Msg = Msg & vbNewLine & "Deseja Excluir o Produto ?"

        ' With a Yes/No box the only other answer is Yes, so anything but an explicit No continues
        ' to the deletion.
        If MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' There is no Finally block, so the cursor is restored separately on the success path and
        ' in the Catch.
        Me.Cursor = Cursors.WaitCursor

        Try
            ' The login is assigned just before ExcluirRegistros so the Produtos object has the
            ' current user when it deletes. IndAtiv comes from form state.
            objProduto.MySettingsUsuarioLogin = MySettingsUsuarioLogin
            objProduto.ExcluirRegistros(IndAtiv)
            Me.Cursor = Cursors.Default
            MsgBox("Produto Excluído!", MsgBoxStyle.Exclamation, "MENSAGEM")
            MsgBox("ATENÇÃO! Se existem outras Bases SPED ( outros CNPJs ) certifique-se que este item tambem tenha sido excluído nas demais bases SPED, sob pena de os mesmos serem inseridos automaticamente via processo de sincronização de cadastro entre as bases SPED", MsgBoxStyle.Exclamation, "MENSAGEM")
            ' The filter box is cleared before the refresh handler is called directly, so the
            ' refresh sees an empty filter.
            txtFiltroProduto.Text = ""
            btnRefresh_Click(sender, e)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Exits early when the grid is empty. The wait cursor set here is not reset inside this
    ''' handler.
    ''' </summary>
    Private Sub btnExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnExcel.Click
        If dtgProdutos.Rows.Count = 0 Then
            MsgBox("Não Há Registros Listados/Selecionados Para Expotar", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        If MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." & vbNewLine & vbNewLine & "Exportar?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the possibly long export blocks the UI
        ' thread.
        Application.DoEvents()
        Funcoes.ExportToExcel(dtgProdutos, "", False, False)
    End Sub

    ''' <summary>
    ''' Deletes the federal tax for the validity date shown in cmbVigenciaInicio. It uses the same
    ''' historic-server and maintenance guards as product deletion, but no reason prompt.
    ''' </summary>
    Private Sub btnExcluirItemFederal_Click(sender As System.Object, e As System.EventArgs) Handles btnExcluirItemFederal.Click

        Dim objProduto As Produtos

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If
        If ManutencaoProibida = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & _
                                  "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If
        ' DefaultButton2 makes No the default, so pressing Enter on the prompt does not delete.
        If MsgBox("Excluir o Imposto Federal Desta Vigência ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.Yes Then
            objProduto = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ' The product code is trimmed here, while the product delete handler passes
            ' txtProduto.Text untrimmed.
            objProduto.Produto = txtProduto.Text.Trim
            objProduto.Descricao = txtDescricao.Text
            objProduto.VigenciaInicio = cmbVigenciaInicio.Text

            Try
                ' A failure is rethrown with a prefix rather than shown in a message box, so it
                ' propagates out of the click handler. In that case the combo item is not removed.
                objProduto.ExcluirImposto(Nothing, IndAtiv)
            Catch Exx As Exception
                Dim MsgErro As String = Exx.Message
                Throw New Exception("Mensagem do Processamento: " & MsgErro)
            End Try

            ' Items.Remove removes the first item equal to the current text and does nothing if no
            ' item matches, so the list drops the deleted period only on success.
            cmbVigenciaInicio.Items.Remove(cmbVigenciaInicio.Text)
        End If
    End Sub

    ''' <summary>
    ''' Removes one supplier-product relationship directly in the SPED database with two OleDb
    ''' statements. The key comes from txtCnpjCpf and txtProdutoEmitente, which
    ''' DataGridView1_RowEnter fills from the selected row.
    ''' </summary>
    Private Sub btnExcluirProdutoEmitente_Click(sender As System.Object, e As System.EventArgs) Handles btnExcluirProdutoEmitente.Click
        Dim sSQL As String
        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection
        Dim objProdutoEmitente As ProdutoEmitente

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If ManutencaoProibida = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & _
                                  "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If
        ' This action also requires the MySettingsDigitarProdutoRelacionado permission to be
        ' exactly "S"; any other value, including an empty one, denies it.
        If MySettingsDigitarProdutoRelacionado <> "S" Then
            MsgBox("Voce Não Tem Permissão Para Esta Funcionalidade", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Both key fields must be non-blank, because the statements below filter on both.
        If txtCnpjCpf.Text.Trim.Length = 0 Or txtProdutoEmitente.Text.Trim.Length = 0 Then
            MsgBox("Nenhum Registro Selecionado", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        If MsgBox("Deseja Excluir Este Relacionamento?" & vbNewLine & vbNewLine & "( CNPJ/CPF: " & txtCnpjCpf.Text.Trim & " - ProdutoEmitente: " & txtProdutoEmitente.Text.Trim & ")", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        cn = New OleDbConnection
        cmd = New OleDbCommand

        cn.ConnectionString = ConnectionStringSPED
        cmd.Connection = cn

        Try
            ' A freshly created connection is always Closed, so this opens it on every call. The
            ' Finally block closes it again.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' The row is first marked with Sinc = 'S' and then deleted using the same WHERE
            ' clause. Both statements share the fixed cnpjcpfMandatorio literal, so only rows
            ' under that value are touched.
            sSQL = "update ProdutoEmitente set Sinc = 'S'"
            sSQL = sSQL & " where cnpjcpfMandatorio = '99999999999999'"
            sSQL = sSQL & " and cnpjcpf = ?"
            sSQL = sSQL & " and ProdutoEmitente = ?"

            cmd.CommandText = sSQL
            ' OleDb binds "?" placeholders by position, not by name, so values must be added in
            ' the same order as the placeholders: cnpjcpf first, then ProdutoEmitente. Clearing
            ' first stops the previous statement's two values from lingering as extra parameters.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("cnpjcpf", txtCnpjCpf.Text)
            cmd.Parameters.AddWithValue("ProdutoEmitente", txtProdutoEmitente.Text.Trim)
            cmd.ExecuteNonQuery()

            ' The statements run without a transaction, so if the delete throws, the Sinc update
            ' has already been applied.
            sSQL = "delete ProdutoEmitente"
            sSQL = sSQL & " where cnpjcpfMandatorio = '99999999999999'"
            sSQL = sSQL & " and cnpjcpf = ?"
            sSQL = sSQL & " and ProdutoEmitente = ?"

            cmd.CommandText = sSQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("cnpjcpf", txtCnpjCpf.Text)
            cmd.Parameters.AddWithValue("ProdutoEmitente", txtProdutoEmitente.Text.Trim)
            cmd.ExecuteNonQuery()

            ' The relationship grids are reloaded for the current product and reformatted, so the
            ' deleted row disappears from both DataGridView1 and DataGridView2.
            objProdutoEmitente = New ProdutoEmitente(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            objProdutoEmitente.CaixaEntrada = CaixaEntrada
            objProdutoEmitente.UsarBaseFisicaSPED = UsarBaseFisicaSPED
            objProdutoEmitente.PopulaGridImpExp(DataGridView1, DataGridView2, "CadProduto", "", txtProduto.Text, "")
            FormataDataGridProdutoEmitente(DataGridView1)
            FormataDataGridProdutoEmitente(DataGridView2)

            MsgBox("Exclusão Efetuada Com Sucesso", MsgBoxStyle.Information, "MENSAGEM")
            MsgBox("ATENÇÃO: O Relacionamento foi excluído, porem o relacionamento existente em XMLs já validados/importados para o SPED PERMANCEM COMO ORIGINALMENTE!.", MsgBoxStyle.Information, "MENSAGEM")

        Catch Exc As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            ' Finally also runs after the Exit Sub in either Catch, so the connection is closed on
            ' every path once it has been created.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' RowIndex is checked because the event can report a negative index. The filled text boxes are
    ''' the key that the relationship-delete handler reads.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        If e.RowIndex >= 0 Then
            txtCnpjCpf.Text = DataGridView1.Rows(e.RowIndex).Cells("CnpjCpf").Value.ToString.Trim
            txtProdutoEmitente.Text = DataGridView1.Rows(e.RowIndex).Cells("ProdutoEmitente").Value.ToString.Trim
            txtUnidadeCompra.Text = DataGridView1.Rows(e.RowIndex).Cells("UnidadeCompra").Value.ToString.Trim
            txtFatorConvEstoque.Text = DataGridView1.Rows(e.RowIndex).Cells("FatorConvEstoque").Value.ToString.Trim
            txtUsoNFEntrada.Text = DataGridView1.Rows(e.RowIndex).Cells("UsoNFEntrada").Value.ToString.Trim
            lblCOD_PART.Text = DataGridView1.Rows(e.RowIndex).Cells("RazaoSocial").Value.ToString.Trim
            ' The checkbox is ticked only when the Desativado cell trims to exactly "S"; "N",
            ' blank or lowercase "s" all leave it unchecked.
            chkProdutoEmitenteDesativado.Checked = IIf(DataGridView1.Rows(e.RowIndex).Cells("Desativado").Value.ToString.Trim = "S", True, False)
        End If
    End Sub

    Private Sub txtProdutoReferencialSPED_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtProdutoReferencialSPED.TextChanged
        ' Any edit to the referential SPED code resets JaClicouEmValidar, so a validation done
        ' before the edit no longer counts.
        JaClicouEmValidar = False
    End Sub

    ''' <summary>
    ''' Shared by two buttons. The clicked button's Text builds the window title and its Name is
    ''' passed as BotaoOrigem, so the opened form can tell which button started it. Both sender
    ''' accesses are late-bound on Object.
    ''' </summary>
    Private Sub btnAtualizaLoteRefVenda_Click(sender As System.Object, e As System.EventArgs) Handles btnAtualizaLoteRefVenda.Click, btnDesativarLoteProdutos.Click
        Dim WFrmExcelToDB As TORROREXExcelToDB
        Dim objSeguranca As Seguranca
        'Controle Seguranca Tela =========================
        Try
            ' The permission check receives the clicking control as sender. An exception during
            ' the check is treated as a refusal and exits.
            objSeguranca = New Seguranca(MySettingsUsuarioLogin)
            If Not objSeguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try
        '==============================================

        If ManutencaoProibida = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & _
                                  "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        ' The import window is shown modally, so this handler returns only after it closes.
        WFrmExcelToDB = New TORROREXExcelToDB()
        WFrmExcelToDB.Text = sender.Text & " -    (" & CaixaEntrada & ")"
        WFrmExcelToDB.BotaoOrigem = sender.Name
        WFrmExcelToDB.ConnectionStringSPED = ConnectionStringSPED
        WFrmExcelToDB.IndAtiv = IndAtiv
        WFrmExcelToDB.ShowDialog()

    End Sub

    ''' <summary>
    ''' The synchronisation window gets its own permission check and a historic-server guard, but no
    ''' ManutencaoProibida check, unlike the maintenance buttons.
    ''' </summary>
    Private Sub mnuSincronizacao_Click(sender As System.Object, e As System.EventArgs) Handles mnuSincronizacao.Click
        Dim WFrmSincro As frmSincro
        Dim objSeguranca As Seguranca

        'Controle Seguranca Tela =========================
        Try
            objSeguranca = New Seguranca(MySettingsUsuarioLogin)
            If Not objSeguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try
        '==============================================

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        WFrmSincro = New frmSincro()
        WFrmSincro.Text = "Sincronização de Tabelas -    (" & CaixaEntrada & ")"
        WFrmSincro.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        WFrmSincro.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        WFrmSincro.MySettingsConnectionStringSPED = ConnectionStringSPED
        WFrmSincro.MySettingsIDCentralizador = MySettingsIDCentralizador
        WFrmSincro.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        WFrmSincro.MySettingsPermSincronizacaoCad = MySettingsPermSincronizacaoCad
        WFrmSincro.EstaServidorHistorico = EstaServidorHistorico
        WFrmSincro.CaixaEntrada = CaixaEntrada
        WFrmSincro.TSPED = TSPED
        WFrmSincro.PRD = PRD
        WFrmSincro.NomeDatabaseSPED = NomeDatabaseSPED
        WFrmSincro.PerfilUsuario = MySettingsPerfilUsuario
        ' The wait cursor set before the modal dialog is not restored inside this handler.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        WFrmSincro.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the product import/export window only when the inbox allows it and has a tax regime
    ''' configured. Most form settings are copied onto the child form before ShowDialog.
    ''' </summary>
    Private Sub btnImpExp_Click(sender As System.Object, e As System.EventArgs) Handles btnImpExp.Click
        Dim WFrmImpExp As frmImpExp
        Dim objSeguranca As Seguranca

        'Controle Seguranca Tela =========================
        Try
            objSeguranca = New Seguranca(MySettingsUsuarioLogin)
            If Not objSeguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try
        '==============================================

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Processing stops only when neither flag is "S". For example, PRD = "N" and TSPED = "S"
        ' continues. PRD is trimmed before the comparison; TSPED is compared as it is.
        If PRD.Trim <> "S" And TSPED <> "S" Then
            MsgBox("Caixa de Entrada Não Configurada Para Utilizar Cadastro de Produtos Revisado. Impossível Prosseguir o Processamento!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' A blank or whitespace-only RegimeTributario stops here, before the child form is
        ' created.
        If RegimeTributario.Trim.Length = 0 Then
            MsgBox("Caixa de Entrada Não Possui Configurado o Regime Tributário. Impossível Prosseguir o Processamento!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        WFrmImpExp = New frmImpExp()
        WFrmImpExp.Text = "Manutenção Cadastro de Produtos  -   (" & CaixaEntrada & ")"
        WFrmImpExp.CaixaEntrada = CaixaEntrada
        WFrmImpExp.ConnectionStringSPED = ConnectionStringSPED
        WFrmImpExp.EstaServidorHistorico = EstaServidorHistorico
        WFrmImpExp.PRD = PRD
        WFrmImpExp.INTE = INTE
        WFrmImpExp.TSPED = TSPED
        WFrmImpExp.MySettingsPerfilUsuario = MySettingsPerfilUsuario
        WFrmImpExp.RegimeEspecialICMS2 = RegimeEspecialICMS2
        WFrmImpExp.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        WFrmImpExp.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        WFrmImpExp.MySettingsIDCentralizador = MySettingsIDCentralizador
        WFrmImpExp.RegimeTributario = RegimeTributario
        WFrmImpExp.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        WFrmImpExp.CaixaEntradaBaseRelacionaProduto = CaixaEntradaBaseRelacionaProduto
        WFrmImpExp.IndAtiv = IndAtiv
        ' TelaOrigem is set to a fixed literal, so the child form always sees this window as its
        ' caller.
        WFrmImpExp.TelaOrigem = "GADGETS"
        WFrmImpExp.RelacionarProdutosNaoCadastrados = RelacionarProdutosNaoCadastrados
        WFrmImpExp.WSProducaoPRD = WSProducaoPRD
        WFrmImpExp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reruns the product refresh with this button as sender, then explains the result. The
    ''' explanatory message appears only after the refresh handler returns.
    ''' </summary>
    Private Sub btnVerificarCBNaoNumerico_Click(sender As System.Object, e As System.EventArgs) Handles btnVerificarCBNaoNumerico.Click
        Dim Msg As String

        If MsgBox("ATENÇÃO: Ao Final será mostrado uma mensagem para sua Consideração!" & vbNewLine & vbNewLine & "Confirma a Verificação?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The refresh handler receives this button instead of its own, so it is invoked with a
        ' different sender than a normal refresh click.
        btnRefresh_Click(btnVerificarCBNaoNumerico, e)

        Msg = "CRITÉRIO:" & vbNewLine
        Msg = Msg & vbNewLine & "Os produtos relacionados contem caracteres que não são conversiveis para numeros inteiros." & vbNewLine
        Msg = Msg & vbNewLine & "Estes caracteres podem ser visíveis ou mesmo se apresentarem de forma 'invisivel' na tela." & vbNewLine
        Msg = Msg & vbNewLine & "Para estes apresentados, mesmo que aparentemente estejam corretos, edite o campo CB para cada um salvando os mesmos."

        MsgBox(Msg, MsgBoxStyle.Exclamation, "MENSAGEM")
    End Sub

End Class

Partial Public Class frmNFServico

    Public Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        LimpaTela()
        ' The note's operation follows the listing's operation filter: a filter text starting with
        ' "1" selects index 1 and any other text selects index 0. AlterarItem later reads the
        ' first character of cmbIND_OPER to pick default tax codes, so this choice decides those
        ' defaults for every item added to the new note.
        cmbIND_OPER.SelectedIndex = IIf(Mid(cmbTipoOperacao.Text, 1, 1) = "1", 1, 0)
        cmbCOD_SIT.SelectedIndex = 0
        cmbIND_PGTO.SelectedIndex = 0
        Dim NF As New NFServico(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, txtCompetencia.Value.Year, txtCompetencia.Value.Month, CaixaEntrada, TSPED)
        ' Columns must exist before FormataDataGridItens runs, because that method only walks the
        ' columns already present and would otherwise format nothing.
        NF.CriaColunasDataGridItens(DataGridItens)
        FormataDataGridItens()
        ' A freshly cleared note has nothing to lose, so clicking another note in the listing
        ' right after this must not raise the unsaved-changes prompt.
        PerguntarSalvar = False
    End Sub

    Public Sub btnNovoItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovoItem.Click
        ' Always appends, even when the grid already has rows; the append path of AlterarItem does
        ' not recalculate totals, so the unsaved flag is set here instead.
        AlterarItem(ProdutoServico, "I")
        PerguntarSalvar = True
    End Sub

    Private Sub btnExcluirItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluirItem.Click
        ' CurrentRow is Nothing when the item grid is empty or has no focused row, so there is
        ' nothing to remove.
        If DataGridItens.CurrentRow Is Nothing Then Exit Sub
        If MsgBox("Confirma a Exclusão do Item?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
        DataGridItens.Rows.Remove(DataGridItens.CurrentRow)
        ' Totals are summed again from the remaining rows; passing True also marks the note as
        ' unsaved.
        CalculaTotalBrutoNota(True)
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        ' The checks run in this order: permission, historical database, closed competência,
        ' selection, then confirmation. The first that fails shows its message and nothing is
        ' deleted.
        If Not MySettingsPermNotaServico = "S" Then
            MsgBox("Voce Não Tem Permissão Para Manutenção de Notas de Serviço.", vbCritical, "MENSAGEM")
            Exit Sub
        End If
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", vbExclamation, "MENSAGEM")
            Exit Sub
        End If
        If OperacaoProibida Then
            MsgBox("Operação Não Permitida! Competência Selecionada Já se Encontra Fechada/Encerrada", vbExclamation, "MENSAGEM")
            Exit Sub
        End If
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Não Existem Nota Selecionadas Para Exclusão!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If MsgBox("Deseja Excluir o(s) Registro(s) Selecionado(s) ?", vbQuestion + vbYesNo, "MENSAGEM") = vbNo Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Try
            ' Each selected row gets its own NFServico, filled with the row's key fields before
            ' ExcluiRegistro. An exception stops the loop, so rows handled before it stay deleted
            ' and later ones are not tried.
            For Each Linha As DataGridViewRow In DataGridView1.SelectedRows
                Dim NF As New NFServico(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, txtCompetencia.Value.Year, txtCompetencia.Value.Month, CaixaEntrada, TSPED)
                NF.IND_OPER = Linha.Cells("IND_OPER").Value.ToString.Trim
                NF.IND_EMIT = Linha.Cells("IND_EMIT").Value.ToString.Trim
                NF.COD_PART = Linha.Cells("COD_PART").Value.ToString.Trim
                NF.COD_SIT = Linha.Cells("COD_SIT").Value.ToString.Trim
                NF.SER = Linha.Cells("SER").Value.ToString.Trim
                ' The grid column is named "SUB" while the property is OSUB.
                NF.OSUB = Linha.Cells("SUB").Value.ToString.Trim
                ' NUM_DOC_EXCLUIR, a column the listing keeps hidden, supplies the document number
                ' used for deletion.
                NF.NUM_DOC = Linha.Cells("NUM_DOC_EXCLUIR").Value.ToString.Trim
                NF.ExcluiRegistro(BaseSPED)
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try
        ' Runs after the Finally block whether or not an exception occurred, so the listing is
        ' reloaded even after a partial deletion.
        btnRefresh_Click(btnRefresh, e)
    End Sub

    Private Function Consistencias() As Boolean
        ' False is the default result; only the final Else sets True, and each failed check shows
        ' just its own message.
        Consistencias = False
        If cmbIND_OPER.SelectedIndex < 0 Or cmbIND_EMIT.SelectedIndex < 0 Then
            MsgBox("Indicador do Tipo de Operação e do Emitente Devem Ser Informados!", MsgBoxStyle.Exclamation, "MENSAGEM")
        ElseIf txtCOD_PART.Text.Trim.Length = 0 Then
            MsgBox("Participante Não Informado!", MsgBoxStyle.Exclamation, "MENSAGEM")
        ElseIf txtNUM_DOC.Text.Trim.Length = 0 Then
            MsgBox("Número do Documento Não Informado!", MsgBoxStyle.Exclamation, "MENSAGEM")
        ElseIf Val(txtVL_DOC.Text.Trim.Replace(",", ".")) = 0 Then
            MsgBox("Valor do Documento Não Informado!", MsgBoxStyle.Exclamation, "MENSAGEM")
        Else
            Consistencias = True
        End If
    End Function

    ''' <summary>
    ''' Soma os itens nos totais de desconto, base e valor do PIS/COFINS da nota. Alterou marca a nota
    ''' como não salva.
    ''' </summary>
    Public Sub CalculaTotalBrutoNota(ByVal Alterou As Boolean)
        Dim Desconto, BasePIS, PIS, BaseCOFINS, COFINS As Double
        For Each Linha As DataGridViewRow In DataGridItens.Rows
            ' Appending "" turns an empty or null cell into "", which Val reads as 0. "1,65"
            ' becomes "1.65", giving 1.65. Any non-numeric text, such as the "<autom>" placeholder
            ' AlterarItem writes, also counts as 0.
            Desconto += Val((Linha.Cells("VL_DESC").Value & "").Replace(",", "."))
            BasePIS += Val((Linha.Cells("VL_BC_PIS").Value & "").Replace(",", "."))
            PIS += Val((Linha.Cells("VL_PIS").Value & "").Replace(",", "."))
            BaseCOFINS += Val((Linha.Cells("VL_BC_COFINS").Value & "").Replace(",", "."))
            COFINS += Val((Linha.Cells("VL_COFINS").Value & "").Replace(",", "."))
        Next
        ' The pattern keeps at least one integer digit and two decimals with no thousands
        ' separator. The decimal mark comes from the current culture, so 1234.5 shows as "1234,50"
        ' under a comma culture.
        txtVL_DESC.Text = Format(Desconto, "###########0.00")
        txtVL_BC_PIS.Text = Format(BasePIS, "###########0.00")
        txtVL_PIS.Text = Format(PIS, "###########0.00")
        txtVL_BC_COFINS.Text = Format(BaseCOFINS, "###########0.00")
        txtVL_COFINS.Text = Format(COFINS, "###########0.00")
        ' With False the totals are refreshed without marking the note as changed.
        If Alterou Then PerguntarSalvar = True
    End Sub

    ''' <summary>
    ''' Simplificado deixa visíveis só as colunas de identificação e valor da nota.
    ''' </summary>
    Private Sub FormataDataGrid(ByVal Simplificado As Boolean)
        Dim Colunas As String() = {"IND_OPER", "COD_PART", "RazaoSocial", "Cod. Servico", "SER", "NUM_DOC", "DT_DOC", "VL_DOC"}
        For Each Coluna As DataGridViewColumn In DataGridView1.Columns
            ' When Simplificado is False, OrElse makes every column visible, which undoes an
            ' earlier simplified call.
            Coluna.Visible = Not Simplificado OrElse Array.IndexOf(Colunas, Coluna.Name) >= 0
            ' Number format and right alignment are applied in both modes, to value columns and to
            ' A170 value columns alike.
            If Coluna.Name.StartsWith("VL_") Or Coluna.Name.StartsWith("A170_VL_") Then
                Coluna.DefaultCellStyle.Format = "N2"
                Coluna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        Next
        ' Runs after the loop because the full view has just made every column visible, including
        ' this hidden key column.
        If DataGridView1.Columns.Contains("NUM_DOC_EXCLUIR") Then DataGridView1.Columns("NUM_DOC_EXCLUIR").Visible = False
        ' Header changes are guarded because the listing's columns come from its data source, and
        ' Contains avoids an error when a column is absent.
        If DataGridView1.Columns.Contains("RazaoSocial") Then DataGridView1.Columns("RazaoSocial").HeaderText = "Razão Social"
        If DataGridView1.Columns.Contains("DT_DOC") Then DataGridView1.Columns("DT_DOC").HeaderText = "Data Emissão"
    End Sub

    Private Sub FormataDataGridItens()
        For Each Coluna As DataGridViewColumn In DataGridItens.Columns
            ' Sorting is turned off so the grid keeps the order in which items were added, which
            ' is the order the NUM_ITEM values follow.
            Coluna.SortMode = DataGridViewColumnSortMode.NotSortable
            If Coluna.Name.StartsWith("VL_") Or Coluna.Name.StartsWith("ALIQ_") Then
                Coluna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        Next
        ' NUM_ITEM is set by AlterarItem from the row count, so it is not editable.
        If DataGridItens.Columns.Contains("NUM_ITEM") Then DataGridItens.Columns("NUM_ITEM").ReadOnly = True
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' A negative RowIndex means the header row was clicked. While modoBackground is set,
        ' clicks never load a note.
        If e.RowIndex < 0 Or modoBackground Then Exit Sub
        If PerguntarSalvar = True Then
            ' Answering No keeps the unsaved note on screen; answering Yes clears it with
            ' LimpaTela before the clicked row is handed to Seleciona_Linha.
            If MsgBox("As Informações Digitadas ainda Não Foram Salvas! Deseja Sair Assim Mesmo? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
        End If
        LimpaTela()
        Seleciona_Linha(e.RowIndex)
    End Sub

    Private Sub DataGridItens_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridItens.CellValidating
        ' CellValidating also fires when focus merely leaves a cell, so cells that were not being
        ' edited are skipped.
        If DataGridItens.IsCurrentCellInEditMode = False Then Exit Sub
        Dim Col As String = DataGridItens.Columns(e.ColumnIndex).Name
        ' Only value and rate columns are checked, and an empty entry is allowed. "1,65" is tested
        ' as "1.65" and passes. Setting e.Cancel keeps the user in the cell, and the row error is
        ' cleared again in CellEndEdit.
        If (Col.StartsWith("VL_") Or Col.StartsWith("ALIQ_")) And e.FormattedValue.ToString.Trim.Length > 0 And Not IsNumeric(e.FormattedValue.ToString.Trim.Replace(",", ".")) Then
            DataGridItens.Rows(e.RowIndex).ErrorText = "Valor Inválido"
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Base ou alíquota alterada refaz o valor do PIS/COFINS do item (base × alíquota / 100).
    ''' </summary>
    Private Sub DataGridItens_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridItens.CellEndEdit
        DataGridItens.Rows(e.RowIndex).ErrorText = String.Empty
        With DataGridItens.Rows(e.RowIndex)
            For Each Imposto As String In New String() {"PIS", "COFINS"}
                ' Only the tax whose base or rate column was edited is recalculated; editing any
                ' other column leaves both tax values as they are.
                If DataGridItens.Columns(e.ColumnIndex).Name = "VL_BC_" & Imposto Or DataGridItens.Columns(e.ColumnIndex).Name = "ALIQ_" & Imposto Then
                    ' Example: base "1000,00" and rate "1,65" read as 1000 and 1.65, and 1000 ×
                    ' 1.65 / 100 = 16.5, written as "16,50" under a comma culture. An empty cell
                    ' counts as 0.
                    .Cells("VL_" & Imposto).Value = Format(Val((.Cells("VL_BC_" & Imposto).Value & "").Replace(",", ".")) * Val((.Cells("ALIQ_" & Imposto).Value & "").Replace(",", ".")) / 100, "#0.00")
                End If
            Next
        End With
        ' Totals are refreshed after every edit, whichever column was edited.
        CalculaTotalBrutoNota(True)
    End Sub

    Private Sub DataGridItens_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridItens.DataError
        ' Handling this event keeps the grid from showing its default error dialog when a cell
        ' value cannot be committed.
        e.Cancel = True
    End Sub

    Private Sub txtVL_ISS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVL_ISS.LostFocus
        ' Normalizes the typed text: "12,5" is read as 12.5 and written back as "12,50" under a
        ' comma culture, while unreadable text becomes "0,00".
        txtVL_ISS.Text = Format(Val(txtVL_ISS.Text.Replace(",", ".")), "###########0.00")
    End Sub

    Private Sub cmbTipoOperacao_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoOperacao.SelectedIndexChanged
        ' Visible is checked so that setting the index while the form loads does not trigger a
        ' reload before the form is shown.
        If Me.Visible And Not modoBackground Then btnRefresh_Click(btnRefresh, e)
    End Sub

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Funcoes.ExportToExcel(DataGridView1, "")
    End Sub

    Private Sub btnExcelSimp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcelSimp.Click
        ' The simplified export needs a bound listing, since its rows are taken from the DataView.
        If DataGridView1.DataSource Is Nothing Then Exit Sub
        ' The simplified view is switched on only to collect the visible columns, then switched
        ' off again, so the screen keeps its full view.
        FormataDataGrid(True)
        Dim Colunas As New List(Of String)
        For Each Coluna As DataGridViewColumn In DataGridView1.Columns
            ' DataPropertyName is collected rather than the column Name, because ToTable needs the
            ' data table's column names.
            If Coluna.Visible Then Colunas.Add(Coluna.DataPropertyName)
        Next
        FormataDataGrid(False)
        Dim Simplificado As New DataGridView
        ' Passing False to ToTable keeps every row, duplicates included, and copies only the
        ' chosen columns.
        Simplificado.DataSource = CType(DataGridView1.DataSource, DataView).ToTable(False, Colunas.ToArray)
        Funcoes.ExportToExcel(Simplificado, "")
    End Sub

    Private Sub btnBuscaServico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaServico.Click
        Dim frm As New RFDNFServicoPLU
        frm.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        frm.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        frm.ConnectionStringSPED = ConnectionStringSPED
        frm.Ano = txtCompetencia.Value.Year
        frm.Mes = txtCompetencia.Value.Month
        frm.CaixaEntrada = CaixaEntrada
        frm.TSPED = TSPED
        frm.IND_OPER = Mid(cmbIND_OPER.Text, 1, 1)
        frm.CodigoServico = txtCod_Servico.Text.Trim
        ' The list is loaded before the dialog opens, using the competência, inbox, operation and
        ' typed service code passed in above.
        frm.btnRefresh_Click(Nothing, Nothing)
        frm.ShowDialog()
        ' An empty ProdutoServico from the dialog means nothing was picked, so the form keeps its
        ' current item.
        If frm.ProdutoServico.Trim.Length <> 0 Then
            ProdutoServico = frm.ProdutoServico
            DescricaoProduto = frm.DescricaoProduto
            lblProdutoServico.Text = ProdutoServico.Trim + " - " + DescricaoProduto.Trim
            ' With an empty item grid the chosen service is appended as the first item ("I");
            ' otherwise "A" rewrites the existing first item with the new service and its tax
            ' codes.
            AlterarItem(ProdutoServico, IIf(DataGridItens.Rows.Count = 0, "I", "A"))
        End If
    End Sub

    Private Sub mnuAbrirCompetencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbrirCompetencia.Click, mnuFecharCompetencia.Click
        Dim Competencia As New TSPEDCompetencia(MySettingsConnectionStringCENTRALIZADOR)
        ' Both menu items share this handler, and the sender decides between opening and closing.
        If sender Is mnuAbrirCompetencia Then
            ' A result of 0 means the competência was not opened; the result of the close call is
            ' not checked.
            If Competencia.AbrirCompetenciaNFServico(CaixaEntrada, txtCompetencia.Value.Year, txtCompetencia.Value.Month, MySettingsUsuarioLogin) = 0 Then
                MsgBox("Competência Não Aberta! A Competência Federal Deve Estar Aberta.", MsgBoxStyle.Exclamation, "MENSAGEM")
            End If
        Else
            Competencia.FecharCompetenciaNFServico(CaixaEntrada, txtCompetencia.Value.Year, txtCompetencia.Value.Month, MySettingsUsuarioLogin)
        End If
        ' Re-runs the competência change handler as if the value had changed, so the form takes up
        ' the new open or closed state.
        txtCompetencia_ValueChanged(txtCompetencia, e)
    End Sub

    Private Sub btnControleRecebimentosRetencoesServicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnControleRecebimentosRetencoesServicos.Click
        ' The dialog receives the connections, inbox and user settings of this form and runs
        ' modally.
        Dim frm As New FrmRecebimentosRetencoesServicos
        frm.ConnectionStringSPED = ConnectionStringSPED
        frm.CaixaEntrada = CaixaEntrada
        frm.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        frm.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        frm.MySettingsEstaServidorHistorico = MySettingsEstaServidorHistorico
        frm.MySettingsExercicioEscolhido = MySettingsExercicioEscolhido
        frm.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        frm.ShowDialog()
    End Sub

    Private Sub btnConversaoCodigoServicoCodigoRendimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConversaoCodigoServicoCodigoRendimento.Click
        ' Same hand-over of connections and settings as the withholding control dialog, here for
        ' mapping service codes to income codes.
        Dim frm As New FrmCodigoServicoCodigoRendimento
        frm.ConnectionStringSPED = ConnectionStringSPED
        frm.CaixaEntrada = CaixaEntrada
        frm.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        frm.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        frm.MySettingsEstaServidorHistorico = MySettingsEstaServidorHistorico
        frm.MySettingsExercicioEscolhido = MySettingsExercicioEscolhido
        frm.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        frm.ShowDialog()
    End Sub

    Private Sub mnuImportarConsinco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportarConsinco.Click, btnImportaViewConsinco.Click
        ' Import has the same permission and historical-database checks as deletion, but no
        ' closed-competência check.
        If MySettingsPermNotaServico <> "S" Then
            MsgBox("Voce Não Tem Permissão Para Manutenção de Notas de Serviço.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        ' The pattern "*.XLS*" matches both .xls and .xlsx files.
        Me.ofd.Filter = "Planilha Excel|*.XLS*"
        If Me.ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The spreadsheet is first loaded into the listing grid, then NFSCidades processes it with
        ' the form itself as the first argument.
        Me.ImportarPlanilhaGrid(Me.DataGridView1, Me.ofd.FileName)
        Dim Cid As New NFSCidades(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.txtCompetencia.Value.Year, Me.txtCompetencia.Value.Month, Me.CaixaEntrada)
        ' TSPED is assigned after construction because the NFSCidades constructor shown here takes
        ' no TSPED argument.
        Cid.TSPED = Me.TSPED
        Cid.ConnectionStringSPED = ConnectionStringSPED
        Cid.ProcessaConsinco(Me, Me.CaixaEntrada, IndAtiv, RegimeTributario, IND_OPER, CodigoGenericoNFServico, IND_OPER, CodContribuicao)
    End Sub

    ''' <summary>
    ''' Envia à prefeitura (web service de serviços tomados) as notas selecionadas na grid, com o login
    ''' e o responsável que o form recebe; mostra o protocolo e os erros devolvidos.
    ''' </summary>
    Private Sub btnEnviarWST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviarWST.Click
        ' Nothing is sent without at least one selected note in the listing.
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Não Existem Nota Selecionadas Para Envio!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Dim Mensagem As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim NF As New NFServico(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, txtCompetencia.Value.Year, txtCompetencia.Value.Month, CaixaEntrada, TSPED)
            ' One NFServico sends all selected rows in a single call, with the competência and the
            ' responsible person's data held by the form.
            NF.PrefeituraTaubateWebServiceEnviaNotaProd(txtCompetencia.Value.Year, txtCompetencia.Value.Month, "", CodigoUsuario, CodigoContribuinte, CpfResponsavel, NomeResponsavel, EMailResponsavel, DataGridView1, Mensagem)
            ' An exception skips this information box and shows the exception's message instead;
            ' the cursor is restored in either case.
            MsgBox(Mensagem, MsgBoxStyle.Information, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Abertura, fechamento ou retificação da declaração da competência no web service da prefeitura,
    ''' com a operação do item clicado; mostra o retorno e a mensagem de erro devolvidos.
    ''' </summary>
    Private Sub btnCompetenciaWST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAberturaWST.Click, btnFechamentoWST.Click, btnRetificacaoWST.Click
        ' Any sender other than the opening or closing buttons counts as "RETIFICACAO".
        Dim Operacao As String = IIf(sender Is btnAberturaWST, "ABERTURA", IIf(sender Is btnFechamentoWST, "FECHAMENTO", "RETIFICACAO"))
        Dim Mensagem As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim NF As New NFServico(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, txtCompetencia.Value.Year, txtCompetencia.Value.Month, CaixaEntrada, TSPED)
            NF.PrefeituraTaubateWebServiceCompetenciaProd(txtCompetencia.Value.Year, txtCompetencia.Value.Month, Operacao, CodigoUsuario, CodigoContribuinte, CpfResponsavel, NomeResponsavel, EMailResponsavel, Mensagem)
            MsgBox(Mensagem, MsgBoxStyle.Information, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Origem dos eventos do REINF feitos a partir de uma nota de serviço (R4020, R4080); a
    ''' referência da origem é a chave da nota (ReferenciaNotaServico).
    ''' </summary>
    Const OrigemRegistroNotaServico As String = "NOTA_SERVICO"

    ''' <summary>
    ''' A chave da nota da listagem, como a exclusão a usa: IND_OPER, IND_EMIT, COD_PART, COD_SIT,
    ''' SER, SUB e NUM_DOC, separados por "|".
    ''' </summary>
    Private Function ReferenciaNotaServico(ByVal Linha As DataGridViewRow) As String
        ' Example: IND_OPER "0", IND_EMIT "1", COD_PART "P1", COD_SIT "00", SER "A", an empty SUB
        ' and NUM_DOC_EXCLUIR "10" give "0|1|P1|00|A||10". Trimming makes padded cell values give
        ' the same key each time.
        Return String.Join("|", New String() {"IND_OPER", "IND_EMIT", "COD_PART", "COD_SIT", "SER", "SUB", "NUM_DOC_EXCLUIR"}.Select(Function(Coluna) Linha.Cells(Coluna).Value.ToString.Trim))
    End Function

    ''' <summary>
    ''' O cabeçalho de um evento REINF novo (R2010, R4020 ou R4080): original, do período da
    ''' competência, com a Caixa de Entrada como contribuinte e estabelecimento.
    ''' </summary>
    Private Sub CabecalhoNovoEventoREINF(ByVal Evento As Object)
        ' Evento is late-bound, so any event object with these members works. A missing member
        ' fails only at run time. Only new events get this header; existing ones keep their own.
        Evento.indRetif = "1"
        ' Uses the first day of the competência's month, written as the current culture's short
        ' date text.
        Evento.perApur = DateSerial(txtCompetencia.Value.Year, txtCompetencia.Value.Month, 1).ToShortDateString
        Evento.tpInsc = "1"
        Evento.nrInsc = CaixaEntrada
        Evento.tpInscEstab = "1"
        Evento.nrInscEstab = CaixaEntrada
    End Sub

    ''' <summary>
    ''' Lança as notas selecionadas no R2010 do REINF (serviços tomados, retenção do INSS): cada nota
    ''' é um item do evento do prestador na competência; sem evento, um novo recebe o próximo ID e o
    ''' cabeçalho da Caixa de Entrada. Depois valida, salva o evento e refaz os totais.
    ''' </summary>
    Private Sub btnEnviarNotasR2010Reinf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviarNotasR2010Reinf.Click
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Não Existem Nota Selecionadas Para Envio!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            For Each Linha As DataGridViewRow In DataGridView1.SelectedRows
                Dim R2010 As New R2010Funcoes
                R2010.ConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
                R2010.ConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
                R2010.CaixaEntrada = CaixaEntrada
                ' Year and month are zero-padded, so month 3 becomes "03".
                R2010.Ano = Format(txtCompetencia.Value.Year, "0000")
                R2010.Mes = Format(txtCompetencia.Value.Month, "00")
                R2010.TipoServico = "T"
                R2010.cnpjPrestador = Linha.Cells("COD_PART").Value.ToString.Trim
                ' The participant's service type and any existing event for this provider and
                ' period are looked up before the ID test; an empty ID after the lookup means a
                ' new event is needed.
                R2010.BuscaTipoServicoParticipante()
                R2010.BuscaRegistroIDR2010()
                If R2010.ID = "" Then
                    R2010.ID = R2010.BuscaUltimoIDR2010()
                    CabecalhoNovoEventoREINF(R2010)
                    R2010.nrRecibo = ""
                    R2010.indObra = "0"
                    R2010.indCPRB = "0"
                End If
                R2010.serie = Linha.Cells("SER").Value.ToString.Trim
                R2010.numDocto = Linha.Cells("NUM_DOC_EXCLUIR").Value.ToString.Trim
                R2010.dtEmissaoNF = Linha.Cells("DT_DOC").Value.ToString.Trim
                R2010.vlrBruto = Linha.Cells("VL_DOC").Value.ToString.Trim
                ' The retention base is the note's full value, the same as the gross value.
                R2010.vlrBaseRet = Linha.Cells("VL_DOC").Value.ToString.Trim
                R2010.vlrRetencao = Linha.Cells("VL_INSS_RET").Value.ToString.Trim
                ' Items are written before ValidaConteudo runs. A note that fails validation still
                ' has its item saved, and only the event save and the totals are skipped for it.
                R2010.SalvaR2010Itens()
                If Not R2010.ValidaConteudo() Then
                    MsgBox(R2010.MensagemErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                    ' Continue For moves on to the next selected note, but an exception ends the
                    ' whole loop.
                    Continue For
                End If
                R2010.Usuario = MySettingsUsuarioLogin
                R2010.SalvaR2010()
                R2010.CalculaTotais()
            Next
            MsgBox("Notas Enviadas Para o Registro R2010 do REINF!", MsgBoxStyle.Information, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Lança cada nota selecionada num evento R4020 do REINF (pagamento ao beneficiário, o
    ''' participante): o evento já feito desta nota ou um novo, com a natureza do rendimento da
    ''' regra do código de serviço, o pagamento (data e valor da nota) e as retenções da nota.
    ''' </summary>
    Private Sub btnEnviarNotasR4020Reinf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviarNotasR4020Reinf.Click
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Não Existem Nota Selecionadas Para Envio!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            For Each Linha As DataGridViewRow In DataGridView1.SelectedRows
                Dim R4020 As New R4020Funcoes
                R4020.ConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
                R4020.ConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
                R4020.CaixaEntrada = CaixaEntrada
                R4020.Ano = Format(txtCompetencia.Value.Year, "0000")
                R4020.Mes = Format(txtCompetencia.Value.Month, "00")
                R4020.cnpjBenef = Linha.Cells("COD_PART").Value.ToString.Trim
                R4020.nmBenef = Linha.Cells("RazaoSocial").Value.ToString.Trim
                ' Origin and reference are set before
                ' EventoExistenteParaEstaNotaServicoContratado, which takes no arguments and runs
                ' after them, so sending the same note again reuses its event.
                R4020.OrigemRegistro = OrigemRegistroNotaServico
                R4020.ReferenciaOrigemRegistro = ReferenciaNotaServico(Linha)
                R4020.ID = R4020.EventoExistenteParaEstaNotaServicoContratado()
                If R4020.ID <> "" Then
                    R4020.BuscaRegistroIDR4020()
                Else
                    R4020.ID = R4020.BuscaUltimoIDR4020()
                    CabecalhoNovoEventoREINF(R4020)
                End If
                R4020.Usuario = MySettingsUsuarioLogin
                R4020.SalvaR4020()
                Dim Regra As New TORROREXCodigoServicoCodigoRendimento(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)
                Regra.CodigoServico = Linha.Cells("Cod. Servico").Value.ToString.Trim
                ' The income nature comes from the rule that maps the row's service code; the
                ' payment group number is fixed at "1".
                R4020.SalvaItemR4020IdePgto("1", Regra.SelecionarCodigoRendimentoPeloCodigoServico(), "")
                ' Payment date and value come straight from the note's DT_DOC and VL_DOC text.
                R4020.SalvaItemR4020InfoPgto("1", "1", Linha.Cells("DT_DOC").Value.ToString.Trim, Linha.Cells("VL_DOC").Value.ToString.Trim, "", "", "", "", "")
                ' All four withholding bases (IR, CSLL, COFINS and PIS/PASEP) are the note's full
                ' value, and each withheld amount comes from its own retention column.
                R4020.retencoes_vlrBaseIR = Linha.Cells("VL_DOC").Value.ToString.Trim
                R4020.retencoes_vlrIR = Linha.Cells("VL_IRRF_RET").Value.ToString.Trim
                R4020.retencoes_vlrBaseCSLL = Linha.Cells("VL_DOC").Value.ToString.Trim
                R4020.retencoes_vlrCSLL = Linha.Cells("VL_CSLL_RET").Value.ToString.Trim
                R4020.retencoes_vlrBaseCofins = Linha.Cells("VL_DOC").Value.ToString.Trim
                R4020.retencoes_vlrCofins = Linha.Cells("VL_COFINS_RET").Value.ToString.Trim
                R4020.retencoes_vlrBasePP = Linha.Cells("VL_DOC").Value.ToString.Trim
                R4020.retencoes_vlrPP = Linha.Cells("VL_PIS_RET").Value.ToString.Trim
                R4020.SalvaR4020Retencoes("1", "1")
            Next
            MsgBox("Notas Enviadas Para o Registro R4020 do REINF!", MsgBoxStyle.Information, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Lança cada nota selecionada num evento R4080 do REINF (serviço prestado, retenção na fonte
    ''' pagadora, o participante): o evento já feito desta nota ou um novo, com a natureza do
    ''' rendimento padrão da Caixa de Entrada e o recebimento (data, valor e IR retido da nota).
    ''' </summary>
    Private Sub btnEnviarNotasR4080Reinf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviarNotasR4080Reinf.Click
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Não Existem Nota Selecionadas Para Envio!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            For Each Linha As DataGridViewRow In DataGridView1.SelectedRows
                Dim R4080 As New R4080Funcoes
                R4080.ConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
                R4080.ConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
                R4080.CaixaEntrada = CaixaEntrada
                R4080.Ano = Format(txtCompetencia.Value.Year, "0000")
                R4080.Mes = Format(txtCompetencia.Value.Month, "00")
                R4080.OrigemRegistro = OrigemRegistroNotaServico
                R4080.ReferenciaOrigemRegistro = ReferenciaNotaServico(Linha)
                ' The origin and the note key are set just before this lookup, as in R4020, so a
                ' note already sent finds its earlier event.
                R4080.ID = R4080.EventoExistenteParaEstaNotaServicoPrestado()
                If R4080.ID <> "" Then
                    R4080.BuscaRegistroIDR4080()
                Else
                    R4080.ID = R4080.BuscaUltimoIDR4080()
                    CabecalhoNovoEventoREINF(R4080)
                End If
                ' Set after BuscaRegistroIDR4080, so the row's participant is applied on top of
                ' whatever the load brought in.
                R4080.cnpjFont = Linha.Cells("COD_PART").Value.ToString.Trim
                R4080.Usuario = MySettingsUsuarioLogin
                R4080.SalvaR4080()
                ' The income nature is NatRendPadraoR4080, which a caller sets on the form; its
                ' declared default is "".
                R4080.SalvaItemR4080IdeRend("1", NatRendPadraoR4080, "")
                ' VL_DOC is passed twice, once as the gross amount and once as the base, followed
                ' by the IR withheld on the note.
                R4080.SalvaItemR4080InfoRec("1", "1", Linha.Cells("DT_DOC").Value.ToString.Trim, Linha.Cells("VL_DOC").Value.ToString.Trim, Linha.Cells("VL_DOC").Value.ToString.Trim, Linha.Cells("VL_IRRF_RET").Value.ToString.Trim)
            Next
            MsgBox("Notas Enviadas Para o Registro R4080 do REINF!", MsgBoxStyle.Information, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Exporta para a pasta escolhida as notas da competência como NFServico as monta: NFSe, os
    ''' serviços prestados; NFTS, os serviços tomados das notas selecionadas na grid.
    ''' </summary>
    Private Sub ExportarArquivoNFSeNFTS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspExportarArquivoNFSe.Click, ExportarArquivoNFSTToolStripMenuItem.Click
        ' The NFSe menu item exports every note of the competência; any other sender exports only
        ' the rows selected in the listing, as NFTS.
        Dim Tipo As String = IIf(sender Is tspExportarArquivoNFSe, "NFSe", "NFTS")
        fbd.Description = "Diretorio Para Salvar o Arquivo " & Tipo
        If fbd.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Grid As DataGridView = GridExportacao(IIf(Tipo = "NFSe", Nothing, DataGridView1.SelectedRows))
            ' The month is not zero-padded, so inbox "X" and month 3 give "X_NFTS_3_<year>.txt".
            ' TipoRegistro is "1" for NFSe and "0" for NFTS.
            ExportaServTomados(fbd.SelectedPath & "\" & Me.CaixaEntrada & "_" & Tipo & "_" & txtCompetencia.Value.Month & "_" & txtCompetencia.Value.Year & ".txt", Grid, IIf(Tipo = "NFSe", "1", "0"))
            MsgBox("Salvo com sucesso!", MsgBoxStyle.Information, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Grava as notas da grid no arquivo de largura fixa de serviços tomados, nos campos e larguras
    ''' do arquivo da extração de NFS (TORROREXExtracaoNFS): registro 1 (inscrição municipal e
    ''' período da primeira linha), um registro 2 por nota e o registro 9 (quantidade e totais). As
    ''' colunas são as de NFServico.PopulaNFSe/PopulaNFTS (o tomador é a Caixa de Entrada:
    ''' Indicador, Identificacao, InscricaoMunicipal); os campos que elas não trazem saem vazios, na
    ''' sua largura. TipoRegistro "1" (serviços prestados) põe no cabeçalho a inscrição do
    ''' participante. A listagem (DataGridView1, de NFServico.MontaDataSet) não tem essas colunas:
    ''' os dados das suas notas, todas as linhas, vêm de PopulaNFTS, como na exportação NFTS.
    ''' </summary>
    Private Sub ExportaServTomados(ByVal NomeArquivo As String, ByVal dgv As DataGridView, Optional ByVal TipoRegistro As String = "0")
        Dim SomaVL_DOC, SomaVL_DEDUCOES, SomaISS_RETVal As Decimal
        ' If the listing itself is passed, it is replaced by PopulaNFTS data for all of its rows.
        If dgv Is DataGridView1 Then dgv = GridExportacao(DataGridView1.Rows)
        ' False overwrites any existing file, and Encoding.Default writes in the system's default
        ' ANSI code page.
        Using Arquivo As New IO.StreamWriter(NomeArquivo, False, System.Text.Encoding.Default)
            ' The file is opened, and so emptied, before Rows(0) is read. With no notes this
            ' throws, the caller shows the message, and an empty file is left behind.
            Dim Primeira As DataGridViewRow = dgv.Rows(0)
            ' Header: "1", the fixed "001", an inscription zero-padded to 8, then start and end
            ' dates as stored. TipoRegistro "0" uses the taker's inscription, and any other value
            ' uses the participant's.
            Arquivo.Write("1" & "001" & CampoServTomados(Primeira, IIf(TipoRegistro = "0", "InscricaoMunicipal", "InscricaoMunicipalPart")).PadLeft(8, "0") & CampoServTomados(Primeira, "DataInicio") & CampoServTomados(Primeira, "DataFim") & vbNewLine)
            For Each Linha As DataGridViewRow In dgv.Rows
                ' The lambda captures the current Linha, so each field call reads from the row
                ' being written.
                Dim C = Function(Coluna As String) CampoServTomados(Linha, Coluna)
                ' Valores sem separadores, com zeros à esquerda: "1.234,50" fica "000000000123450".
                Dim Valor = Function(Coluna As String) C(Coluna).Replace(",", "").Replace(".", "").PadLeft(15, "0")
                ' NUM_DOC "123" becomes "00000123". DT_DOC is parsed with CDate, so an empty or
                ' unreadable date throws; the 8-character yyyyMMdd date is then padded with six
                ' zeros to 14.
                Dim Registro As String = "2" & C("NUM_DOC").PadLeft(8, "0") & Format(CDate(C("DT_DOC")), "yyyyMMdd").PadRight(14, "0") & Space(8) & "RPS".PadRight(5, " ") & Space(5) & "".PadRight(12, "0") & Space(8)
                ' PadLeft and PadRight never shorten text, so the fixed widths hold only when each
                ' value fits. A longer value would push every later field out of place.
                Registro &= C("InscricaoMunicipalPart").PadLeft(8, "0") & C("IndicadorPart") & C("COD_PART").PadLeft(14, "0") & C("razaosocial").PadRight(75, " ") & C("TipoEnderecoPart").PadRight(3, " ")
                Registro &= C("EnderecoPart").PadRight(50, " ") & C("NroPart").PadRight(10, " ") & C("ComplementoPart").PadRight(30, " ") & C("BairroPart").PadRight(30, " ") & C("CidadePart").PadRight(50, " ") & C("UFPart").PadRight(2, " ") & C("CEPPart").PadLeft(8, "0") & C("emailPart").PadLeft(75, " ")
                ' Dots are removed from the service code, so "1.05" becomes "00105". The
                ' separators of the ISS rate are removed too, so "2,00" becomes "0200".
                Registro &= "0" & "T" & Space(8) & "".PadLeft(12, "0") & Space(8) & Valor("VL_DOC") & Valor("VL_DEDUCOES") & C("Cod_Servico").Replace(".", "").PadLeft(5, "0") & C("Aliq_ISS").Replace(",", "").Replace(".", "").PadLeft(4, "0") & C("ISS_RETVal").PadLeft(15, "0") & "0".PadLeft(15, "0") & C("ISS_RET")
                ' An empty Indicador becomes "0", and Identificacao is filled with zeros on the
                ' right up to 14 characters.
                Registro &= C("Indicador").PadRight(1, "0") & C("Identificacao").PadRight(14, "0") & C("InscricaoMunicipal").PadLeft(8, "0") & "".PadLeft(12, "0") & C("Nome").PadRight(75, " ") & C("TipoEnderecoTomador").PadRight(3, " ")
                Registro &= C("Endereco").PadRight(50, " ") & C("Nro").PadRight(10, " ") & C("Complemento").PadRight(30, " ") & C("Bairro").PadRight(30, " ") & C("Cidade").PadRight(50, " ") & C("UF").PadRight(2, " ") & C("CEP").PadLeft(8, "0") & C("email").PadLeft(75, " ")
                ' Inscrição estadual do tomador, retenções, carga tributária, obra e encapsulamento
                ' não vêm nas notas: seus campos saem em branco ou zerados.
                Registro &= Space(8 + 15 + 15 + 1 + 14 + 8 + 75 + 15) & "".PadLeft(6 * 15 + 5, "0") & Space(10) & "".PadLeft(12 + 12 + 7, "0") & Space(30) & "".PadLeft(7, "0") & Space(161)
                ' The free description comes last, with line breaks replaced by spaces so each
                ' note stays on one record line.
                Registro &= C("A170_DESCR_COMPL").Replace(vbCrLf, " ").Replace(vbLf, " ")
                Arquivo.Write(Registro & vbNewLine)
                ' Only non-empty values are summed. CDec parses with the current culture, so
                ' "1.234,50" adds 1234.5 under a comma culture.
                If C("VL_DOC") <> "" Then SomaVL_DOC += CDec(C("VL_DOC"))
                If C("VL_DEDUCOES") <> "" Then SomaVL_DEDUCOES += CDec(C("VL_DEDUCOES"))
                If C("ISS_RETVal") <> "" Then SomaISS_RETVal += CDec(C("ISS_RETVal"))
            Next
            ' Trailer: "9", the note count padded to 7, then the three totals with separators
            ' removed, padded to 15. The row count excludes a new-row placeholder because
            ' GridExportacao turns AllowUserToAddRows off.
            Arquivo.Write("9" & dgv.Rows.Count.ToString.PadLeft(7, "0") & SomaVL_DOC.ToString.Replace(",", "").Replace(".", "").PadLeft(15, "0") & SomaVL_DEDUCOES.ToString.Replace(",", "").Replace(".", "").PadLeft(15, "0") & SomaISS_RETVal.ToString.Replace(",", "").Replace(".", "").PadLeft(15, "0") & "0".PadLeft(15, "0") & vbNewLine)
        End Using
    End Sub

    ''' <summary>
    ''' As notas para ExportaServTomados: as de NFServico.PopulaNFSe (Linhas Nothing) ou, de
    ''' PopulaNFTS, as das linhas da listagem (ListaDoctos pelo NUM_DOC_EXCLUIR de cada uma).
    ''' </summary>
    Private Function GridExportacao(ByVal Linhas As IEnumerable) As DataGridView
        Dim NF As New NFServico(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, txtCompetencia.Value.Year, txtCompetencia.Value.Month, CaixaEntrada, TSPED)
        Dim Dados As New DataSet
        If Linhas Is Nothing Then
            NF.PopulaNFSe(Dados)
        Else
            ' Each document number is wrapped in single quotes with inner quotes doubled and
            ' joined by commas, so "10" and "A'1" give "'10','A''1'", the shape of a list of SQL
            ' string literals.
            NF.ListaDoctos = String.Join(",", Linhas.Cast(Of DataGridViewRow).Select(Function(Linha) "'" & Linha.Cells("NUM_DOC_EXCLUIR").Value.ToString.Trim.Replace("'", "''") & "'"))
            NF.PopulaNFTS(Dados)
        End If
        ' The grid is never placed on a form, so it gets its own BindingContext, without which it
        ' would produce no bound rows. AllowUserToAddRows is turned off so no empty row is
        ' exported. The result holds only the table named "Tabela".
        Return New DataGridView With {.AllowUserToAddRows = False, .BindingContext = New BindingContext, .DataSource = Dados.Tables("Tabela")}
    End Function

    ''' <summary>
    ''' O texto da célula, ou "" quando a grid não tem a coluna (as tabelas de PopulaNFSe e de
    ''' PopulaNFTS têm colunas diferentes).
    ''' </summary>
    Private Function CampoServTomados(ByVal Linha As DataGridViewRow, ByVal Coluna As String) As String
        If Not Linha.DataGridView.Columns.Contains(Coluna) Then Return ""
        ' Appending "" turns an empty or null cell into "", and Trim removes stored padding so the
        ' fixed-width padding starts from the bare value.
        Return (Linha.Cells(Coluna).Value & "").ToString.Trim
    End Function

End Class

' Saves a product record from the form. The save button first runs a fixed sequence of checks,
' each of which stops the save with a message box. It then copies every control into a Produtos
' object and runs its consistency check, except in the 12345678.999 referencial case. After asking
' for confirmation, it persists through SalvarRegistros and, for that same referencial with PRD =
' "S", also writes the Federal and Sefaz data. It finishes by logging the referencial change and
' refreshing the form. The flag JaClicouEmValidar is shared with the referencial field's Leave
' handler, so leaving that field forces another validation before saving.
Imports MideFen.MySettings
Imports MideFen.Util
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports RestSharp

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds targetGrid as an unbound copy of sourceGrid. Clearing the columns first also
    ''' removes every existing row, so nothing from the previous contents survives. Values are
    ''' copied cell by cell after cloning each row. The uncommitted new-row placeholder is skipped,
    ''' so a grid showing 3 data rows plus the new row yields 3 rows.
    ''' </summary>
    Private Sub CopiaGrid(ByVal sourceGrid As DataGridView, ByRef targetGrid As DataGridView)
        targetGrid.Columns.Clear()
        For Each dc As DataGridViewColumn In sourceGrid.Columns
            targetGrid.Columns.Add(CType(dc.Clone(), DataGridViewColumn))
        Next

        ' Rows are added only after all columns exist, because each cloned row needs cells for
        ' every column index that the copy loop writes to.
        For Each dr As DataGridViewRow In sourceGrid.Rows
            If Not dr.IsNewRow Then
                Dim dRow As DataGridViewRow = CType(dr.Clone(), DataGridViewRow)
                For Each dc As DataGridViewCell In dr.Cells
                    dRow.Cells(dc.ColumnIndex).Value = dc.Value
                Next
                targetGrid.Rows.Add(dRow)
            End If
        Next
    End Sub
    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        ' The checks below run in order, and the first failing one ends the save. Nothing is built
        ' or written before the confirmation prompt further down.
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        ' A cell still being edited has not pushed its text into Value yet, so the Sefaz grid
        ' checks and the save would see the old value.
        If dtgIEstadual.IsCurrentCellInEditMode Then
            MsgBox("Celula da Grid de Impostos Sefaz ainda em Edição!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        ' Lets pending UI messages run before the checks that follow.
        Application.DoEvents()

        ' When WSProducaoPRD is "S", saving is allowed only for the 12345678.999 referencial or
        ' for profile "2". All three conditions are evaluated because VB's And does not
        ' short-circuit.
        If WSProducaoPRD = "S" And txtProdutoReferencialSPED.Text.Trim <> "12345678.999" And MySettingsPerfilUsuario.Trim <> "2" Then
            MsgBox("ATENÇÃO: Caixa de Entrada Utiliza Web Services. Se o Web Services de Cadastro é Utilizado, o Cadastro Só Pode ser Gerado Pelo Web Service." & vbNewLine & vbNewLine & "Voce Não Deve Continuar com este Processo!!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub

        End If


        ' ManutencaoProibida is ignored in background mode, so background saves go through even on
        ' a caixa de entrada where manual maintenance is blocked.
        If Not modoBackground Then
            If ManutencaoProibida Then
                MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
                Exit Sub
            End If
        End If

        ' A non-empty referencial requires a prior validation click. The Leave handler of the
        ' referencial field clears JaClicouEmValidar, so editing and leaving the field makes the
        ' user validate again.
        If txtProdutoReferencialSPED.Text.Trim.Length <> 0 Then
            If JaClicouEmValidar = False Then
                MsgBox("Código Referencial SPED Informado, porém Botão de Validar o Código Referencial Não Executado!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub

            End If
        End If

        ' Calls the date check directly with this click's sender and arguments. It is skipped for
        ' the 12345678.999 referencial.
        If txtProdutoReferencialSPED.Text.Trim <> "12345678.999" Then
            ValidaDatas_LostFocus(sender, e)
        End If


        ' For this referencial, every UF in the Sefaz grid must appear in some UFProdutos list of
        ' DataGridView4, written as "|"-separated codes. For example, with "SP|RJ|" the trailing
        ' empty part is skipped, a row with UF "RJ" sets GARF to "S", and a row with UF "MG"
        ' leaves GARF at "N", which blocks the save.
        If txtProdutoReferencialSPED.Text.Trim = "12345678.999" Then
            Dim GARF As String
            Dim i As Integer
            Dim ii As Integer
            Dim UFProdutos As String
            GARF = "N"

            For i = 0 To dtgIEstadual.RowCount - 1
                GARF = ""
                ' A blank UF stops the save before its release is checked.
                If dtgIEstadual.Rows(i).Cells("UF").Value.ToString.Trim = "" Then
                    MsgBox("Existem UFs em Branco na Aba de Impostos Sefaz! ", MsgBoxStyle.Critical, "MENSAGEM")
                    Exit Sub
                End If
                For ii = 0 To DataGridView4.RowCount - 1
                    If DataGridView4.Rows(ii).Cells("UFProdutos").Value.ToString.Length > 0 Then
                        UFProdutos = DataGridView4.Rows(ii).Cells("UFProdutos").Value
                        If GARF = "" Then GARF = "N"
                        For c As Integer = 0 To UFProdutos.Split(New String() {"|"}, StringSplitOptions.None).Length - 1
                            If UFProdutos.Split(New String() {"|"}, StringSplitOptions.None)(c).Trim.Length <> 0 Then
                                ' The state UF is trimmed, but the list part is compared as it
                                ' stands. A part such as " RJ" therefore does not match "RJ".
                                If dtgIEstadual.Rows(i).Cells("UF").Value.ToString.Trim = UFProdutos.Split(New String() {"|"}, StringSplitOptions.None)(c).ToString Then
                                    GARF = "S"
                                End If
                            End If
                        Next
                    End If
                Next
                ' GARF is reset only once per state row, not per list row, so a match in any
                ' list row releases the UF. With no non-empty list row GARF stays "" and the row
                ' passes.
                If GARF = "N" Then
                    MsgBox("Existem UFs não liberadas para a Caixa de Entrada. Por favor, entrar em contato com o Depto de Contratos! ", MsgBoxStyle.Critical, "MENSAGEM")
                    Exit Sub
                End If
            Next

        End If

        Dim p As Produtos
        ' The Produtos object receives the three connection strings and is then filled field by
        ' field from the controls. Text is copied raw unless it is trimmed or cut explicitly.
        p = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        p.Produto = txtProduto.Text.Trim
        p.Apelido = txtApelido.Text
        p.ValorRefVenda = txtValorRefVenda.Text
        p.QtdeUnitICMSValorPauta = txtQtdeUnitICMSValorPauta.Text
        p.ProdutoRegistroSped = txtProdutoRegistroSped.Text.Trim
        p.CB = txtCB.Text
        ' TipoItem is assigned only when the combo shows text. Otherwise it keeps whatever value
        ' the object gives it by default.
        If cmbTipoItem.Text.Trim.Length <> 0 Then p.TipoItem = cmbTipoItem.SelectedValue
        p.Descricao = txtDescricao.Text
        ' Mid$ keeps at most the first 29 characters. Shorter text passes unchanged.
        p.DescricaoFiscal = Mid$(txtDescricaoFiscal.Text, 1, 29)
        p.ContaContabil = txtContaContabil.Text
        p.ContaContabilEntradas = txtContaContabilEntradas.Text
        ' Only the first 4 characters of each NCM combo are kept. For example, "2710 - Óleos"
        ' gives "2710".
        p.Capitulo = Mid$(cmbNCMCapitulo.Text, 1, 4)
        p.ItemNCM = Mid$(cmbNCMItem.Text, 1, 4)
        p.CodigoServico = txtCodigoServico.Text
        p.CodigoServicoPrestados = txtCodigoServicoPrestados.Text
        p.OrigemMercadoria = txtOrigemMercadoria.Text
        p.GeneroItem = cmbGeneroItem.SelectedValue
        p.UnidadeEstoque = txtUnidadeEstoque.Text
        p.UnidadeComercial = txtUnidadeComercial.Text
        p.FatorConvComercial = txtFatorConvComercial.Text
        p.ProdutoReferencialSPED = txtProdutoReferencialSPED.Text
        p.ArmazemSped = txtArmazemSped.Text
        ' Each checkbox maps to "S" when checked and to "N" otherwise.
        p.FlagCombustivel = IIf(chkflagCombustivel.Checked = True, "S", "N")
        p.BloqueadoImpSPED = IIf(chkBloqueadoImpSPED.Checked = True, "S", "N")
        p.ProdutoEssencial = IIf(chkProdutoEssencial.Checked = True, "S", "N")
        p.ProdutoInsumoConsumoCreditoICMS = IIf(chkProdInsConsICMS.Checked = True, "S", "N")
        p.BeneficioEspecial = IIf(chkBeneficioEspecial.Checked = True, "S", "N")
        If cmbProdANP.Text.Trim.Length <> 0 Then
            ' Takes the second "|"-separated part of the ANP combo. For example, "GASOLINA
            ' C|320102001" gives "320102001". The text must contain at least one "|".
            p.cProdANP = cmbProdANP.Text.Trim.Split(New String() {"|"}, StringSplitOptions.None)(1)
        Else
            p.cProdANP = ""
        End If

        p.FormulacaoDireta = IIf(chkFormulacaoDireta.Checked = True, "S", "N")
        p.Desativado = IIf(chkDesativado.Checked = True, "S", "N")
        p.NaoSincBuffer = IIf(chkNaoSincBuffer.Checked = True, "S", "N")
        p.IgnorarDivergICMS = IIf(chkIgnorarDivergICMS.Checked = True, "S", "N")
        p.IndicadorPropriedade = cmbIndicadorPropriedade.SelectedValue
        p.CnpjCpfPropriedade = txtCnpjCpfPropriedade.Text
        p.EX_IPI = txtEX_IPI.Text
        p.FlagControlaEstoque = "N"
        If cbFlagControlaEstoque.Checked Then
            p.FlagControlaEstoque = "S"
        End If
        p.FlagGenerico = "N"
        If cbFlagGenerico.Checked Then
            p.FlagGenerico = "S"
        End If

        ' Each classification combo contributes the part after its last "-". For example,
        ' "Combustíveis-03" gives "03", and text without "-" is taken whole. These values are not
        ' trimmed.
        If cmbDepartamento.Text.Trim.Length <> 0 Then p.Departamento = cmbDepartamento.Text.Split(New String() {"-"}, StringSplitOptions.None)(cmbDepartamento.Text.Split(New String() {"-"}, StringSplitOptions.None).Length - 1)
        If cmbSetor.Text.Trim.Length <> 0 Then p.Setor = cmbSetor.Text.Split(New String() {"-"}, StringSplitOptions.None)(cmbSetor.Text.Split(New String() {"-"}, StringSplitOptions.None).Length - 1)
        If cmbFamilia.Text.Trim.Length <> 0 Then p.Familia = cmbFamilia.Text.Split(New String() {"-"}, StringSplitOptions.None)(cmbFamilia.Text.Split(New String() {"-"}, StringSplitOptions.None).Length - 1)
        If cmbGrupo.Text.Trim.Length <> 0 Then p.Grupo = cmbGrupo.Text.Split(New String() {"-"}, StringSplitOptions.None)(cmbGrupo.Text.Split(New String() {"-"}, StringSplitOptions.None).Length - 1)
        If cmbSubGrupo.Text.Trim.Length <> 0 Then p.SubGrupo = cmbSubGrupo.Text.Split(New String() {"-"}, StringSplitOptions.None)(cmbSubGrupo.Text.Split(New String() {"-"}, StringSplitOptions.None).Length - 1)

        p.VigenciaInicio = cmbVigenciaInicio.Text
        p.VigenciaFinal = txtVigenciaFinal.Text
        ' The CST codes take the first 2 characters of their combo. For example, "50 - Tributável"
        ' gives "50".
        p.CSTIpi = Mid$(cmbSITIPI.Text, 1, 2)
        p.cEnq = txtcEnq.Text.Trim
        p.IPI = txtIPI.Text.Trim
        p.ValorIPIPauta = txtValorIPIPauta.Text
        p.IndicadorApuracaoIPI = cmbIndicadorApuracaoIPI.SelectedValue
        p.LeiIPI = txtLeiIPI.Text.Trim
        p.CSTPis = Mid$(cmbSITPIS.Text, 1, 2)
        p.CSTPisSaida = Mid$(cmbSITPISSaida.Text, 1, 2)
        p.LRealPISAliq = txtLRealPISAliq.Text.Trim
        p.LRealPISAliqSaida = txtLRealPISAliqSaida.Text.Trim
        p.LRealPISValor = txtLRealPISValor.Text.Trim
        p.LRealPISMonofasico = txtLRealPISMonofasico.Text.Trim
        p.LPresPISAliq = txtLPresPISAliq.Text.Trim
        p.LPresPISValor = txtLPresPISValor.Text.Trim
        p.LPresPISMonofasico = txtLPresPISMonofasico.Text.Trim
        p.LeiPIS = txtLeiPIS.Text
        p.NatRecPIS = txtNatRecPIS.Text
        p.NatRecPIS0 = txtNatRecPisInd.Text
        p.CSTCofins = Mid$(cmbSITCOFINS.Text, 1, 2)
        p.CSTCofinsSaida = Mid$(cmbSITCOFINSSaida.Text, 1, 2)
        p.LRealCOFINSAliq = txtLRealCOFINSAliq.Text.Trim
        p.LRealCOFINSAliqSaida = txtLRealCOFINSAliqSaida.Text.Trim
        p.LRealCOFINSValor = txtLRealCOFINSValor.Text.Trim
        p.LRealCOFINSMonofasico = txtLRealCOFINSMonofasico.Text.Trim
        p.LPresCOFINSAliq = txtLPresCOFINSAliq.Text.Trim
        p.LPresCOFINSValor = txtLPresCOFINSValor.Text.Trim
        p.LPresCOFINSMonofasico = txtLPresCOFINSMonofasico.Text.Trim
        p.LeiCOFINS = txtLeiCOFINS.Text
        p.NatRecCOFINS = txtNatRecCOFINS.Text
        p.NatRecCOFINS0 = txtNatRecCofinsInd.Text
        p.UnidPISCofins = txtUnidPISCofins.Text.Trim
        p.ICMSPauta = txtICMSPauta.Text.Trim
        p.ValorICMSPauta = txtValorICMSPauta.Text.Trim
        p.LeiICMSPauta = txtLeiICMSPauta.Text.Trim

        ' Constant origin tag, with status "P" set on the object for the request it may open.
        p.OrigemProcesso = "Tela TORROREXProduto"
        p.StatusParaSolicitacao = "P"

        p.CSTPisLP = txtCSTPisLP.Text
        p.CSTPisSaidaLP = txtCSTPisSaidasLP.Text
        p.CSTCofinsLP = txtCSTCofinsLP.Text
        p.CSTCofinsSaidaLP = txtCSTCofinsSaidasLP.Text


        ' The RF check, the NCM divergence check and Consistencia run only for referencials other
        ' than 12345678.999.
        If txtProdutoReferencialSPED.Text.Trim <> "12345678.999" Then
            If p.CSTPisSaida = "RF" Or p.CSTCofinsSaida = "RF" Then
                ' Switches to the federal tab so the user sees the PIS/COFINS fields that caused
                ' the rejection.
                cmbUFOrigemProtocolo.SelectedTab = tabFederal
                MsgBox("CSTs de Pis/COFINS Invalidos para Salvar o Referencial: " & txtProdutoReferencialSPED.Text & ". Contacte Imediatamente o Suporte Técnico!", MsgBoxStyle.Critical, "MENSAGEM")
                Exit Sub
            End If
            ' The divergence blocks the save only while the product would stay active and
            ' synchronised, that is, with Desativado and NaoSincBuffer both "N".
            If lblAlertaDivergenciaNCM.Visible And p.Desativado = "N" And p.NaoSincBuffer = "N" Then
                MsgBox("Produto Possui Revisão de NCM com a Industria com Divergência Aguardando Usuário." & vbNewLine & vbNewLine & "Produto só pode ser Ativado Resolvendo a Divergência na opção 'Resolução de Divergência de Revisão de NCM'" & txtProdutoReferencialSPED.Text & ". Contacte Imediatamente o Suporte Técnico!", MsgBoxStyle.Critical, "MENSAGEM")
                Exit Sub

            End If

            Dim JaExiste As String
            JaExiste = ""
            ' Consistencia reports its own problems. This method only stops when it returns False.
            ' JaExiste is passed by reference and starts empty.
            If Not p.Consistencia(False, JaExiste, dtgIEstadual, PRD, INTE, Me.TSPED, cmbNCMCapitulo, cmbNCMItem, dtgEAN, _
                     VincularCaixaEntradaProdutosCB, Me.CaixaEntrada, "T", dtgProdutosAtomicos) Then

                Exit Sub

            End If
        End If

        If MsgBox("Deseja Salvar o Registro?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Try
            ' The operation is an insert ("I") unless the product code box is read-only, which
            ' marks an existing record being changed ("A"). Both the success message and the
            ' follow-up steps depend on this.
            Dim TipoOperacao As String = "I"
            Dim Msg As String = "Inclusão Efetuada Com Sucesso"
            If txtProduto.ReadOnly Then
                TipoOperacao = "A"
                Msg = "Alteração Efetuada Com Sucesso"
            End If

            Dim AberturaPorNCM As Boolean = False
            ' AberturaPorNCM is an output. When it comes back True, the form-level email flag is
            ' raised. That flag is never cleared here, so it stays True for later saves on this
            ' form.
            p.DeterminarComportamentoAberturaSolicitacao(p.TipoItem, p.CB, p.Capitulo, p.ItemNCM, AberturaPorNCM)
            If AberturaPorNCM Then
                PrecisaEnviarEmailGrupoProdutos = True
            End If

            p.MySettingsUsuarioLogin = MySettingsUsuarioLogin
            p.modoBackground = modoBackground
            p.NomeDatabaseSPEDOrigem = NomeDatabaseSPEDOrigem
            ' Main persistence. Any exception from here on falls to the Catch, which restores the
            ' cursor and shows the message. Steps already executed are not rolled back by this
            ' method.
            p.SalvarRegistros(IndAtiv, TipoOperacao, dtgIEstadual, dtgEAN, dtg0205, VincularCaixaEntradaProdutosCB, PRD, TSPED, _
                              PrecisaEnviarEmailGrupoProdutos, NomeDatabaseSPED, MySettingsIDCentralizador, Me.CaixaEntrada, _
                              False, dtgProdutosAtomicos)


            ' The Federal and Sefaz writes happen only after SalvarRegistros has succeeded, and
            ' only for the 12345678.999 referencial with PRD = "S". Federal values are trimmed,
            ' while the Sefaz call receives untrimmed text.
            If txtProdutoReferencialSPED.Text.Trim = "12345678.999" And PRD = "S" Then

                'Salva registro no sistema Federal
                SalvarFederal(txtProduto.Text.Trim, _
                              IndAtiv, _
                              cmbVigenciaInicio.Text.Trim, _
                              txtVigenciaFinal.Text.Trim, _
                              cmbSITIPI.Text.Trim, _
                              txtcEnq.Text.Trim, _
                              txtIPI.Text.Trim, _
                              txtValorIPIPauta.Text.Trim, _
                              cmbIndicadorApuracaoIPI.Text.Trim, _
                              txtLeiIPI.Text.Trim, _
                              cmbSITPIS.Text.Trim, _
                              cmbSITPISSaida.Text.Trim, _
                              txtLRealPISAliq.Text.Trim, _
                              txtLRealPISAliqSaida.Text.Trim, _
                              txtLRealPISValor.Text.Trim, _
                              txtLRealPISMonofasico.Text.Trim, _
                              txtLPresPISAliq.Text.Trim, _
                              txtLPresPISValor.Text.Trim, _
                              txtLPresPISMonofasico.Text.Trim, _
                              txtLeiPIS.Text.Trim, _
                              txtNatRecPIS.Text.Trim, _
                              txtNatRecPisInd.Text.Trim, _
                              cmbSITCOFINS.Text.Trim, _
                              cmbSITCOFINSSaida.Text.Trim, _
                              txtLRealCOFINSAliq.Text.Trim, _
                              txtLRealCOFINSAliqSaida.Text.Trim, _
                              txtLRealCOFINSValor.Text.Trim, _
                              txtLRealCOFINSMonofasico.Text.Trim, _
                              txtLPresCOFINSAliq.Text.Trim, _
                              txtLPresCOFINSValor.Text.Trim, _
                              txtLPresCOFINSMonofasico.Text.Trim, _
                              txtLeiCOFINS.Text.Trim, _
                              txtNatRecCOFINS.Text.Trim, _
                              txtNatRecCofinsInd.Text.Trim, _
                              txtUnidPISCofins.Text.Trim, _
                              txtICMSPauta.Text.Trim, _
                              txtValorICMSPauta.Text.Trim, _
                              txtLeiICMSPauta.Text.Trim, _
                              txtCSTCofinsLP.Text.Trim, _
                              txtCSTPisSaidasLP.Text.Trim, _
                              txtCSTCofinsSaidasLP.Text.Trim, _
                              txtCSTPisLP.Text.Trim)

                SalvarSefaz(txtProduto.Text, _
                              IndAtiv, _
                              cmbVigenciaInicio.Text, _
                              txtVigenciaFinal.Text, _
                              UF, _
                              dtgIEstadual)
            End If

            ' The log compares ReferencialAnterior, a form field held from elsewhere, with the
            ' referencial just saved. Both logs are written after the data is stored.
            ReferencialAtual = txtProdutoReferencialSPED.Text.Trim
            SalvarLOGFederal(ReferencialAnterior, ReferencialAtual)
            SalvarLOGEstadual(ReferencialAnterior, ReferencialAtual)

            Cursor = Cursors.Default
            MsgBox(Msg, MsgBoxStyle.Exclamation, "MENSAGEM")

            'Caso seja Cópia de Produto ECF deve apresentar novamente o botão
            If TipoOperacao = "I" And VeioIntervencaoECF Then
                MsgBox("Cópia efetuada com sucesso", MsgBoxStyle.Exclamation, "MENSAGEM")
                btnCopiarProduto.Visible = False
            End If

            'Posiciona no Produto Incluso
            If TipoOperacao = "I" Then
                ' Putting the new code in the filter lets the following refresh land on the
                ' inserted product.
                txtFiltroProduto.Text = txtProduto.Text
            End If

            If modoBackground Then
                ' Background mode reloads through the caixa de entrada handler with Nothing
                ' arguments. Interactive mode refreshes the main grid instead.
                cmbCaixaEntrada_SelectedIndexChanged(Nothing, Nothing)
            Else
                'Refresh Grid Principal Cadastro
                btnRefresh_Click(sender, e)
            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub


    Private Sub txtArmazemSped_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtArmazemSped.LostFocus
        ' Commas become dots before MyVal, and the result is formatted with at least two integer
        ' digits. A value of 5 shows as "05" and 123 stays "123". Format rounds any fraction, so
        ' 7.6 shows as "08".
        txtArmazemSped.Text = Format((MyVal(txtArmazemSped.Text.Replace(",", "."))), "00")

    End Sub
    Private Sub cmbFiltro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFiltroProduto.SelectedIndexChanged
        ' The filter text box is hidden only for the "<sem ref. impostos>" option, which needs no
        ' typed filter.
        If cmbFiltroProduto.Text <> "<sem ref. impostos>" Then
            txtFiltroProduto.Visible = True

        Else
            txtFiltroProduto.Visible = False

        End If

    End Sub
    Private Sub btnRetornar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetornar.Click

        ' Both the product code and the SPED register code must be present before returning.
        If txtProduto.Text.Trim.Length = 0 Then
            MsgBox("Nenhum Produto Foi Selecionado Para Ser Retornado a Tela de Intervenção do SPED", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub

        End If

        If txtProdutoRegistroSped.Text.Trim.Length = 0 Then
            MsgBox("Produto Não Possui Código de Escrituração SPED Especificado", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub

        End If
        ' The selection is kept in the form's own fields before the form is closed and disposed.
        ProdutoSelecionado = txtProduto.Text.Trim
        ProdutoReferencialSPED = txtProdutoReferencialSPED.Text.Trim
        ContaContabil = txtContaContabil.Text.Trim
        ContaContabilEntradas = txtContaContabilEntradas.Text.Trim

        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub txtProdutoReferencialSPED_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProdutoReferencialSPED.Leave
        ' Only a warning: leaving with an empty referencial on a product that has a code is still
        ' allowed.
        If (txtProdutoReferencialSPED.Text.Trim.Length = 0 And txtProduto.Text.Trim.Length <> 0) Then
            MsgBox("ATENÇÃO! Produtos sem o Código Referencial de Impostos do SPED, implica que os impostos dos mesmos NÃO RECEBERÃO SINCRONIZAÇÃO E ALTERAÇÃO AUTOMÁTICA de nossa Matriz de Impostos." & vbNewLine & vbNewLine & "Voce ficará com a responsabilidade da manutenção dos mesmos diretamente nesta Base de Dados do SPED através das Funções de Exportação/Importação!", MsgBoxStyle.Exclamation, "MENSAGEM")
        End If
        ' Runs on every exit from the field, even without a change, so any save with a referencial
        ' needs a validation click made after the field was last left.
        JaClicouEmValidar = False
    End Sub
End Class

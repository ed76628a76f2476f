' Part of the import/export form that formats the grid, sends its rows to the import routine of
' the register picked in cmbCadastro, lets the user remap grid columns, and writes the grid to a
' semicolon-separated CSV file. DataGridView1 is the shared state that every method reads or
' reshapes, and the text of cmbCadastro decides both which columns are hidden and which business
' class receives the data. Product and EAN imports only stage rows through GravaImportacaoPre and
' then reveal btnValidarEfetivar, which the user must run to commit them. Other registers commit
' at once and then reload the form through cmbImpExp_SelectedIndexChanged. Column mapping sends an
' indexed list of grid column names to a dialog and applies the dialog's returned customization
' back to the same grid.
Partial Public Class frmImpExp
    Inherits System.Windows.Forms.Form

#Region "Procedimentos Gerais"

    ''' <summary>
    ''' Must run after the grid has its columns, because each hidden column is looked up by name and
    ''' its Visible property is set directly on the result of that lookup.
    ''' </summary>
    Private Sub FormataDataGridView()

        ' Only the simplified products-plus-taxes register hides this block of columns. Every
        ' other register keeps all of its columns visible, while the general formatting below
        ' applies to all registers.
        If cmbCadastro.Text = "Produtos + Federais + SEFAZ (Simplificado)" Then
            Me.DataGridView1.Columns("Apelido").Visible = False
            Me.DataGridView1.Columns("DescricaoFiscal").Visible = False
            Me.DataGridView1.Columns("FatorConvComercial").Visible = False
            Me.DataGridView1.Columns("ValorRefVenda").Visible = False
            Me.DataGridView1.Columns("TipoItem").Visible = False
            Me.DataGridView1.Columns("GeneroItem").Visible = False
            Me.DataGridView1.Columns("CodigoServico").Visible = False
            Me.DataGridView1.Columns("OrigemMercadoria").Visible = False
            Me.DataGridView1.Columns("ContaContabil").Visible = False
            Me.DataGridView1.Columns("EX_IPI").Visible = False
            Me.DataGridView1.Columns("IndicadorPropriedade").Visible = False
            Me.DataGridView1.Columns("CnpjCpfPropriedade").Visible = False
            Me.DataGridView1.Columns("FlagCombustivel").Visible = False
            Me.DataGridView1.Columns("BloqueadoImpSPED").Visible = False
            Me.DataGridView1.Columns("cProdANP").Visible = False
            Me.DataGridView1.Columns("FormulacaoDireta").Visible = False
            Me.DataGridView1.Columns("ProdutoRegistroSped").Visible = False
            Me.DataGridView1.Columns("Desativado").Visible = False
            Me.DataGridView1.Columns("DataCriacao").Visible = False
            Me.DataGridView1.Columns("UsuarioCriacao").Visible = False
            Me.DataGridView1.Columns("IndicadorApuracaoIPI").Visible = False
            'Ente Impostos PIS/COFINS
            Me.DataGridView1.Columns("LRealPISMonofasico").Visible = False
            Me.DataGridView1.Columns("LPresPISValor").Visible = False
            Me.DataGridView1.Columns("LPresPISMonofasico").Visible = False
            Me.DataGridView1.Columns("LRealCOFINSValor").Visible = False
            Me.DataGridView1.Columns("LPresCOFINSValor").Visible = False
            Me.DataGridView1.Columns("LPresCOFINSMonofasico").Visible = False
            Me.DataGridView1.Columns("UnidPISCofins").Visible = False

            'Entre Impostos ESTADUAL ALIQUOTA PADRÂO
            Me.DataGridView1.Columns("ICMSPauta").Visible = False
            Me.DataGridView1.Columns("ValorICMSPauta").Visible = False
            Me.DataGridView1.Columns("LeiICMSPauta").Visible = False
            Me.DataGridView1.Columns("ValorIPIPauta").Visible = False
            Me.DataGridView1.Columns("CST").Visible = False
            Me.DataGridView1.Columns("LeiICMSOpetInt").Visible = False
            Me.DataGridView1.Columns("IVAAjustado").Visible = False
            Me.DataGridView1.Columns("IVAAjustadoImp").Visible = False
            'ALIQUOTAS POR ESTADO VAREJO
            Me.DataGridView1.Columns("CSTVar").Visible = False
            Me.DataGridView1.Columns("ICMSAliqOpeIntVar").Visible = False
            Me.DataGridView1.Columns("ICMSAliqOpeIntFCPVar").Visible = False
            Me.DataGridView1.Columns("ICMSReducOpeIntVar").Visible = False
            Me.DataGridView1.Columns("ICMSAliqFinalOpeIntVar").Visible = False
            Me.DataGridView1.Columns("IVAOpeIntVar").Visible = False
            Me.DataGridView1.Columns("ICMSValorPautaOpeIntVar").Visible = False
            Me.DataGridView1.Columns("LeiICMSOpetIntVar").Visible = False
            Me.DataGridView1.Columns("IVAAjustadoVar").Visible = False
            Me.DataGridView1.Columns("IVAAjustadoImpVar").Visible = False

            'ALIQUOTAS POR ESTADO ATACADO
            Me.DataGridView1.Columns("ICMSAliqOpeIntAtc").Visible = False
            Me.DataGridView1.Columns("ICMSAliqOpeIntFCPAtc").Visible = False
            Me.DataGridView1.Columns("ICMSReducOpeIntAtc").Visible = False
            Me.DataGridView1.Columns("ICMSAliqFinalOpeIntAtc").Visible = False
            Me.DataGridView1.Columns("IVAOpeIntAtc").Visible = False
            Me.DataGridView1.Columns("ICMSValorPautaOpeIntAtc").Visible = False
            Me.DataGridView1.Columns("LeiICMSOpetIntAtc").Visible = False
            Me.DataGridView1.Columns("IVAAjustadoAtc").Visible = False
            Me.DataGridView1.Columns("IVAAjustadoImpAtc").Visible = False

            'ALIQUOTAS POR ESTADO CONSUMIDOR FINAL
            Me.DataGridView1.Columns("ICMSAliqConfaz").Visible = False
            Me.DataGridView1.Columns("IVAConfaz").Visible = False
            Me.DataGridView1.Columns("LeiICMSConfaz").Visible = False

        End If

        'Formata GRID
        Me.DataGridView1.DefaultCellStyle.NullValue = ""
        Me.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        ' With user row adding off, the grid has no trailing placeholder row, so Rows.Count equals
        ' the data rows. The CSV export relies on this when it reads Value.ToString from every
        ' row.
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False

        Dim alternatingCellStyle As New DataGridViewCellStyle
        ' Rows with odd indexes get a light blue background, which makes long imports easier to
        ' scan.
        alternatingCellStyle.BackColor = Color.FromArgb(216, 228, 248)
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = alternatingCellStyle
        ' Every column, the last one included, sizes to fit only the cells on screen, so column
        ' widths follow the visible rows rather than the whole data set.
        For i As Integer = 0 To Me.DataGridView1.ColumnCount - 1
            If i = Me.DataGridView1.ColumnCount - 1 Then
                Me.DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                Me.DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next

        ' The grid is read-only in every mode, so imported data can only change through the import
        ' classes and not by cell editing.
        Me.DataGridView1.ReadOnly = True

        If cmbImpExp.Text = "Importar" Then
            Me.DataGridView1.ReadOnly = True
        End If

        ' Selection works per cell with several cells allowed at once, and the row headers are
        ' hidden to give the data more width.
        Me.DataGridView1.MultiSelect = True
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.RowHeadersVisible = False

    End Sub

#End Region

#Region "Botões da Menubar"

    Private Sub btnImportar_Click(sender As System.Object, e As System.EventArgs) Handles btnImportar.Click
        ' The confirmation is asked before the cursor changes, so answering No leaves the form
        ' exactly as it was.
        If MsgBox("Deseja Importar Conteúdo da Tela para a Tabela no Database?", vbQuestion + vbYesNo + vbCritical, "MENSAGEM") = vbNo Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Declared as Object, so members such as TelaOrigem, IndAtiv, MySettingsUsuarioLogin
            ' and GravaImportacao are resolved by late binding at run time. Each class assigned
            ' below must therefore expose the members that are used on it.
            Dim ObjImportaExporta As Object = New Object
            Dim ImportouProdutos As Boolean = False
            Dim ProdutosCustom As Produtos
            Dim ProdutosEANCustom As ProdutosEAN
            Dim ProdutosSefazCustom As Produtos
            ' Each register name maps to its own class, built with the same three connection
            ' strings. Some classes also receive extra settings, such as origin screen, SPED base
            ' flag, PRD or IndAtiv, or they take CaixaEntrada and IndAtiv as constructor
            ' arguments.
            If cmbCadastro.Text = "Participante" Then
                ObjImportaExporta = New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ElseIf cmbCadastro.Text = "Plano de Contas Contábil" Then
                ObjImportaExporta = New PlanoContasReferencial(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ElseIf cmbCadastro.Text = "Produtos x Emitentes" Then
                ObjImportaExporta = New ProdutoEmitente(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                ObjImportaExporta.TelaOrigem = TelaOrigem
                ObjImportaExporta.UsarBaseFisicaSPED = UsarBaseFisicaSPED
                ObjImportaExporta.PRD = PRD
            ElseIf cmbCadastro.Text = "Impostos Federais" Then
                ObjImportaExporta = New ProdutosFederal(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                ObjImportaExporta.IndAtiv = IndAtiv
            ElseIf cmbCadastro.Text = "Impostos SEFAZ" Then
                ObjImportaExporta = New ProdutosSefaz(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                ObjImportaExporta.IndAtiv = IndAtiv
            ElseIf cmbCadastro.Text = "Cadastro Ativo Imobilizado" Then
                ObjImportaExporta = New CadastroAtivoImobilizado(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ElseIf cmbCadastro.Text = "Parametros Fiscais PIS/COFINS" Then
                ObjImportaExporta = New RegrasFiscaisClassificacaoFederal(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada, IndAtiv)
            ElseIf cmbCadastro.Text = "Parametros Fiscais IPI" Then
                ObjImportaExporta = New RegrasFiscaisClassificacaoIPI(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada, IndAtiv)
            ElseIf cmbCadastro.Text = "Parametros Fiscais ICMS" Then
                ObjImportaExporta = New RegrasFiscaisClassificacaoSefaz(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada, IndAtiv)
            ElseIf cmbCadastro.Text = "Parametros Fiscais ICMS-SN" Then
                ObjImportaExporta = New RegrasFiscaisClassificacaoSefazSN(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada, IndAtiv)
            End If

            ' Products and related EANs only go to staging through GravaImportacaoPre. The message
            ' tells the user that nothing reaches the final tables until the consist-and-commit
            ' option runs, and that button is shown and enabled here for that purpose.
            If cmbCadastro.Text = "Produtos" Or cmbCadastro.Text = "Produtos x EAN Relacionados" Then
                If cmbCadastro.Text = "Produtos" Then
                    ProdutosCustom = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                    ProdutosCustom.CaixaEntrada = CaixaEntrada
                    ProdutosCustom.TSPED = TSPED
                    ProdutosCustom.MySettingsUsuarioLogin = MySettingsUsuarioLogin
                    ProdutosCustom.GravaImportacaoPre(DataGridView1, ProgressBar1, lblUltimoRegistro, TelaOrigem)
                ElseIf cmbCadastro.Text = "Produtos x EAN Relacionados" Then
                    ProdutosEANCustom = New ProdutosEAN(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                    ProdutosEANCustom.GravaImportacaoPre(DataGridView1, ProgressBar1, lblUltimoRegistro, TelaOrigem)
                End If
                Dim Texto As String = "ATENÇÂO: " & vbCrLf
                Texto = Texto & vbCrLf & "Os dados Importados só serão efetivados nas tabelas do Database através da Opção 'Consistir e Efetivar no Banco de Dados'"
                Texto = Texto & vbCrLf + vbCrLf & "Execute Esta Opção Agora"
                MsgBox(Texto, vbExclamation, "MENSAGEM")
                Me.btnValidarEfetivar.Visible = True
                Me.btnValidarEfetivar.Enabled = True
            ElseIf cmbCadastro.Text = "Produtos Simplificado para Clientes Sem Revisão" Then
                ' The simplified product import commits directly. Only a True result shows success
                ' and re-runs cmbImpExp_SelectedIndexChanged to reload the form for the current
                ' mode.
                ProdutosSefazCustom = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                ProdutosSefazCustom.CaixaEntrada = CaixaEntrada
                If ProdutosSefazCustom.GravaImportacaoProdutosSimplesClientesSemrevisao(DataGridView1, ProgressBar1, lblUltimoRegistro, TelaOrigem, IndAtiv, MySettingsUsuarioLogin) Then
                    MsgBox("Importação Efetuada Com Sucesso", vbInformation, "MENSAGEM")
                    cmbImpExp_SelectedIndexChanged(sender, e)
                End If
            Else
                ' Fallback for every other register. The login name is set before GravaImportacao
                ' runs, and a False result shows no message and leaves the grid as it is.
                ObjImportaExporta.MySettingsUsuarioLogin = MySettingsUsuarioLogin
                If ObjImportaExporta.GravaImportacao(DataGridView1, ProgressBar1, lblUltimoRegistro, TelaOrigem, ImportouProdutos) Then
                    MsgBox("Importação Efetuada Com Sucesso", vbInformation, "MENSAGEM")
                    cmbImpExp_SelectedIndexChanged(sender, e)
                End If
            End If

        Catch ex As System.Exception
            ' Any exception from building the import object or from the import itself is shown to
            ' the user, and Finally restores the cursor on both the success and failure paths.
            MsgBox("Mensagem: " & ex.Message, vbCritical, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Botões da Interface"

    ''' <summary>
    ''' Resets the NCM item combo to a single blank entry before anything else, so a blank or
    ''' invalid chapter still leaves the item list empty.
    ''' </summary>
    Private Sub cmbNCMCapitulo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbNCMCapitulo.SelectedIndexChanged
        cmbNCMItem.DataSource = Nothing
        cmbNCMItem.Items.Clear()
        cmbNCMItem.Items.Add("")
        cmbNCMItem.SelectedIndex = 0
        ' A DataRowView SelectedValue means the chapter combo has not yet applied its value
        ' member, as happens during data binding, so item loading is skipped until a real chapter
        ' value is present.
        If cmbNCMCapitulo.Text.Trim.Length = 0 Or TypeOf (cmbNCMCapitulo.SelectedValue) Is DataRowView Then
            Exit Sub
        End If
        Dim Produtos As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        Produtos.CaixaEntrada = CaixaEntrada
        If Not IsDBNull(cmbNCMCapitulo.SelectedValue) Then
            ' Only the first four characters of the trimmed chapter text are passed as the filter.
            ' For example, "1234 - texto" yields "1234".
            Produtos.PopulaComboNCM(cmbNCMItem, Mid(cmbNCMCapitulo.Text.Trim, 1, 4))
        End If
        ' Leaves the item combo with no selection, whether or not it was repopulated above.
        cmbNCMItem.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Builds an indexed list of column names. For example, columns Produto and Descricao produce
    ''' "00-PRODUTO|01-DESCRICAO|" before the final pipe is cut off.
    ''' </summary>
    Private Sub btnMapearColunas_Click(sender As System.Object, e As System.EventArgs) Handles btnMapearColunas.Click
        Dim ValoresCompletos As String = ""
        For colunm As Integer = 0 To Me.DataGridView1.Columns.Count - 1
            ' Format with "00" pads each index to two digits, so index 5 becomes "05".
            ValoresCompletos = ValoresCompletos & Format(colunm, "00") & "-" & Me.DataGridView1.Columns(colunm).Name.Trim.ToUpper & "|"
        Next
        ' The length is used as a Boolean, so a grid with zero columns skips the dialog entirely.
        If ValoresCompletos.Trim.Length Then
            ' Mid keeps all but the last character, which drops the trailing "|" separator.
            ValoresCompletos = Mid(ValoresCompletos, 1, ValoresCompletos.Trim.Length - 1)

            Dim frmMapearColunasImpExp As New frmMapearColunasImpExp
            frmMapearColunasImpExp.ConnectionStringSPED = ConnectionStringSPED
            ' The type "1" and the uppercased register name identify the mapping context for the
            ' dialog. The same "1" is passed to CustomizaGrid so that both calls refer to the same
            ' kind of customization.
            frmMapearColunasImpExp.Tipo = "1"
            frmMapearColunasImpExp.Referencia = cmbCadastro.Text.Trim.ToUpper
            frmMapearColunasImpExp.ValoresCompletos = ValoresCompletos

            frmMapearColunasImpExp.ShowDialog()
            ' ShowDialog blocks until the dialog closes, so the returned customization string is
            ' read only after the user finishes mapping, and it is then applied to DataGridView1.
            Dim ValoresReferenciaCustomizacao As String = frmMapearColunasImpExp.ValoresReferenciaCustomizacaoRetornados

            Dim Customizacao As New Customizacao(ConnectionStringSPED)
            Customizacao.CustomizaGrid(DataGridView1, "1", ValoresReferenciaCustomizacao)
        End If
    End Sub

    Private Sub btnLayoutUnitec_Click(sender As System.Object, e As System.EventArgs) Handles btnLayoutUnitec.Click
        ' The export is offered only when the form was opened from the "GADGETS" origin screen.
        ' The checks that follow require grid columns, a non-empty path and a CSV extension before
        ' the user is asked to confirm.
        If TelaOrigem <> "GADGETS" Then
            MsgBox("Disponível Apenas para Clientes com Cadastro Simplificado do TORROREXGadget", vbExclamation, "MENSAGEM")
            Exit Sub
        End If

        If Me.DataGridView1.Columns.Count = 0 Then
            MsgBox("Não Existem Registros Na GRID Para Serem Exportados.", vbInformation, "MENSAGEM")
            Exit Sub
        End If

        If txtPathPlanilha.Text.Trim.Length = 0 Then
            MsgBox("Nenhuma Pasta/Arquivo CSV Selecionado para Exportar.", vbInformation, "MENSAGEM")
            Exit Sub
        End If

        If Funcoes.MyRight(txtPathPlanilha.Text, 3).ToUpper <> "CSV" Then
            MsgBox("Extensão do Arquivo Não é CSV.", vbInformation, "MENSAGEM")
            Exit Sub
        End If

        If MsgBox("Exportar Dados da Grid para Arquivo Padrão Unitec ?", vbQuestion + vbCritical + vbYesNo, "MENSAGEM") = vbNo Then
            Exit Sub
        End If

        Dim s As System.IO.StreamWriter = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Code page 1252 is a single-byte Western European encoding, so accented text such as
            ' "Cód.Natureza" is written one byte per character.
            Dim Unicode As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)
            ' The False argument overwrites any existing file at the path instead of appending to
            ' it.
            s = New System.IO.StreamWriter(txtPathPlanilha.Text.Trim, False, Unicode)
            Dim Linha As String = ""

            ' The header has 17 semicolon-separated fields with no trailing separator, and each
            ' data row below must produce the same 17 fields in the same order.
            Linha = "Cod.Interno;"
            Linha = Linha & "Cod.Barras;"
            Linha = Linha & "Cod.Aux1;"
            Linha = Linha & "Cod.Aux2;"
            Linha = Linha & "Descricao;"
            Linha = Linha & "NCM;"
            Linha = Linha & "MVA ST;"
            Linha = Linha & "Icms Entrada;"
            Linha = Linha & "ST Entrada;"
            Linha = Linha & "Icms Red.Entrada;"
            Linha = Linha & "Icms Saida;"
            Linha = Linha & "ST Saida;"
            Linha = Linha & "ST Saida ECF;"
            Linha = Linha & "Icms red.Saida;"
            Linha = Linha & "CST Pis/Cofins entrada;"
            Linha = Linha & "CST Pis/Cofins saida;"
            Linha = Linha & "Cód.Natureza"

            s.WriteLine(Linha)

            For RowIndex As Integer = 0 To DataGridView1.Rows.Count - 1
                ' Each row fills fields by grid column name. Columns with DBNull values export as
                ' empty text, because DBNull.ToString returns an empty string.
                Linha = DataGridView1.Rows(RowIndex).Cells("Produto").Value.ToString.Trim & ";"
                Linha = Linha & DataGridView1.Rows(RowIndex).Cells("CB").Value.ToString.Trim & ";"
                ' The two auxiliary code fields are always written empty.
                Linha = Linha & ";"
                Linha = Linha & ";"
                Linha = Linha & DataGridView1.Rows(RowIndex).Cells("Descricao").Value.ToString.Trim & ";"
                ' The NCM field joins capitulo and item with no separator. For example, "1234" and
                ' "5678" become "12345678".
                Linha = Linha & DataGridView1.Rows(RowIndex).Cells("capitulo").Value.ToString.Trim & DataGridView1.Rows(RowIndex).Cells("item").Value.ToString.Trim & ";"
                Linha = Linha & DataGridView1.Rows(RowIndex).Cells("IVACONFAZ").Value.ToString.Trim & ";"
                ' The three entry ICMS fields are always written empty.
                Linha = Linha & ";" 'Icms Entrada
                Linha = Linha & ";" 'ST Entrada
                Linha = Linha & ";" 'Icms Red.Entrada
                ' The four output ICMS fields take, in order, SAIDAICMSALIQECF, SAIDACST,
                ' SAIDACSTECF and SAIDAICMSALIQREDUCAO, matching the header positions from "Icms
                ' Saida" to "Icms red.Saida".
                Linha = Linha & DataGridView1.Rows(RowIndex).Cells("SAIDAICMSALIQECF").Value.ToString.Trim & ";"
                Linha = Linha & DataGridView1.Rows(RowIndex).Cells("SAIDACST").Value.ToString.Trim & ";"
                Linha = Linha & DataGridView1.Rows(RowIndex).Cells("SAIDACSTECF").Value.ToString.Trim & ";"
                Linha = Linha & DataGridView1.Rows(RowIndex).Cells("SAIDAICMSALIQREDUCAO").Value.ToString.Trim & ";"
                ' The entry PIS/COFINS CST field is written empty. The output CST comes from
                ' CSTPISSAIDA and the nature code from NATRECPIS, which is the last field with no
                ' trailing semicolon.
                Linha = Linha & ";"
                Linha = Linha & DataGridView1.Rows(RowIndex).Cells("CSTPISSAIDA").Value.ToString.Trim & ";"
                Linha = Linha & DataGridView1.Rows(RowIndex).Cells("NATRECPIS").Value.ToString.Trim

                s.WriteLine(Linha)

            Next
            ' Closing flushes the buffered lines to disk before the success message is shown.
            s.Close()
            MsgBox("Arquivo Gerado Sucesso em: " & txtPathPlanilha.Text)
        Catch ex As Exception
            ' On failure the writer is closed to release the file, and any lines already written
            ' stay in the file. Only a generic message is shown, without the exception text.
            If s IsNot Nothing Then s.Close()
            MsgBox("Planilha Não Foi Salva.", vbCritical, "MENSAGEM")
        End Try
        ' The Catch block handles every exception without rethrowing it, so this line runs on both
        ' the success and failure paths.
        Me.Cursor = Cursors.Default
    End Sub


#End Region

End Class

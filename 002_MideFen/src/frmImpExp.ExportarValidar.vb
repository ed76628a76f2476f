' Moves spreadsheet data in and out of DataGridView1 and checks it before import. Loading clears
' the grid and binds a DataTable read from txtPathPlanilha, either through the OpenXml importer or
' through an OLE DB query on sheet Plan1$; both add a trailing InconsitImp column. Validation
' picks a validator from the text of cmbCadastro and hands it the grid. On failure it shows
' InconsitImp, disables btnImportar and reveals btnSalvarInconsitencia, which saves the grid with
' that column. Export writes the grid to an XLSX file, optionally after appending a row of column
' descriptions.
Imports MideFen.TORROREXMonitorFuncoes
Imports MideFen.ExportarExcelUsingOpenXml
Imports TORROREXCripto
Imports MideFen.MenuRegrasSiscoSubclasses
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Security.Cryptography
Imports System.IO
Imports System.Data.OleDb



Partial Public Class frmImpExp
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Asks for confirmation and forces an XLSX path. For Template mode with a tax table, it can
    ''' append a description row to the bound table before writing the grid through
    ''' Funcoes.ExportToExcel.
    ''' </summary>
    Private Sub btnExportar_Click(sender As System.Object, e As System.EventArgs) Handles btnExportar.Click
        Dim adicionouLinhaDescricaoColunas As Boolean
        Dim p As Produtos
        Dim l As DataRow
        Dim t As DataTable

        ' Only the column count is checked, so a grid that has columns but no rows still goes on
        ' to export.
        If DataGridView1.Columns.Count = 0 Then
            MsgBox("Não Existem Registros Na GRID Para Serem Exportados", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        If MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." & vbNewLine & vbNewLine & "Exportar Agora?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Try
            ' Path.ChangeExtension swaps or adds the extension, so "C:\dados\plan.xls" becomes
            ' "C:\dados\plan.XLSX" and "C:\dados\plan" becomes "C:\dados\plan.XLSX". The text box
            ' is updated, so later runs use the new path.
            txtPathPlanilha.Text = System.IO.Path.ChangeExtension(txtPathPlanilha.Text, "XLSX")
            adicionouLinhaDescricaoColunas = False

            ' The description row is offered only for the two tax tables in Template mode; every
            ' other case skips straight to the export.
            If cmbImpExp.Text = "Template" And (cmbCadastro.Text = "Impostos Federais" Or cmbCadastro.Text = "Impostos SEFAZ") Then
                If MsgBox("Deseja Adicionar uma Linha com a Descrição das Colunas ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.Yes Then
                    adicionouLinhaDescricaoColunas = True
                End If
                If adicionouLinhaDescricaoColunas Then
                    ' DataSource is read late-bound as an object with a tables collection, and the
                    ' first table is taken; the new row goes into that same bound table, so it
                    ' appears in the grid and in the export.
                    t = DataGridView1.DataSource.tables(0)
                    l = t.NewRow()
                    p = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                    For I As Integer = 0 To DataGridView1.Columns.Count - 1
                        t.Columns(I).MaxLength = 1024
                        If cmbCadastro.Text = "Impostos Federais" Then
                            ' The trimmed grid column name is looked up in the federal dictionary;
                            ' the SEFAZ lookup below also takes a "Cadastro" argument.
                            l(I) = p.DicionarioColunasGridFederal(DataGridView1.Columns(I).Name.Trim())
                        Else
                            l(I) = p.DicionarioColunasGridSefaz(DataGridView1.Columns(I).Name.Trim(), "Cadastro")
                        End If
                    Next
                    ' Added after the existing data rows, so the descriptions become the last row
                    ' of the table that gets exported.
                    t.Rows.Add(l)
                End If
            End If


            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor repaint before the export blocks the UI thread.
            Application.DoEvents()
            ' Every listed table is exported with the AlterarCabecalho flag False; all other
            ' tables pass True, except "Plano de Contas Contábil". The last argument is False on
            ' every call in this file.
            If cmbCadastro.Text = "Produtos + Federais + SEFAZ" Or cmbCadastro.Text = "Produtos x CB + Federais + SEFAZ" Or cmbCadastro.Text = "Revisão Tributária – Atacado LP" Or cmbCadastro.Text = "Revisão Tributária – Industria LP" Or cmbCadastro.Text = "Revisão Tributária – Varejo LP" Or cmbCadastro.Text = "Revisão Tributária - Simples Nacional" Or
                cmbCadastro.Text = "Revisão Tributária – Industria LR" Or cmbCadastro.Text = "Revisão Tributária – Atacado LR" Or cmbCadastro.Text = "Produtos - Dados Fiscais Layout Arius" Or cmbCadastro.Text = "Produtos - Layout HipCom" Or cmbCadastro.Text = "Revisão Tributária – Varejo LR" Then
                Funcoes.ExportToExcel(DataGridView1, txtPathPlanilha.Text, False, False)
            ElseIf cmbCadastro.Text = "Produtos Simplificado para Clientes Sem Revisão" Then
                If cmbImpExp.Text = "Template" Then
                    Funcoes.ExportToExcel(DataGridView1, txtPathPlanilha.Text, False, False)

                Else
                    Funcoes.ExportToExcel(DataGridView1, txtPathPlanilha.Text, False, False)
                End If
            Else
                Dim AlterarCabecalho As Boolean = True
                If cmbCadastro.Text = "Plano de Contas Contábil" Then
                    AlterarCabecalho = False
                End If
                Funcoes.ExportToExcel(DataGridView1, txtPathPlanilha.Text, AlterarCabecalho, False)
            End If
            Me.Cursor = Cursors.Default
            ' After an export that carried the description row, the grid is cleared and unbound,
            ' so that row can't be validated or imported as data; the spreadsheet must be loaded
            ' again.
            If adicionouLinhaDescricaoColunas Then
                DataGridView1.Columns.Clear()
                DataGridView1.DataSource = Nothing
            End If

        Catch ex As Exception
            MsgBox("Erro a Salvar Planilha: " & ex.Message.Trim(), MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the spreadsheet at txtPathPlanilha through ExportarExcelUsingOpenXml, reporting
    ''' progress on ProgressBar1 and lblUltimoRegistro, then binds the result and applies
    ''' FormataDataGridView.
    ''' </summary>
    Private Sub ImportarPlanilhaGrid()

        ' Unbinding comes first because Rows.Clear on a data-bound DataGridView throws
        ' InvalidOperationException.
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()

        Dim dt As New DataTable()
        Dim imexcel As New ExportarExcelUsingOpenXml()
        imexcel.ImportExcel(dt, txtPathPlanilha.Text, ProgressBar1, lblUltimoRegistro)
        ' Added after the import, so InconsitImp is always the last column.
        ' DataColumnCollection.Add throws DuplicateNameException if the sheet already has a column
        ' of that name.
        dt.Columns.Add("InconsitImp")
        DataGridView1.DataSource = dt
        ' Only HeaderText changes; the column Name stays ContaContabil, so code that looks the
        ' column up by name still finds it.
        If DataGridView1.Columns.Contains("ContaContabil") Then
            DataGridView1.Columns("ContaContabil").HeaderText = "ContaContabilSaidas"
        End If
        FormataDataGridView()
    End Sub

    ''' <summary>
    ''' Reads the spreadsheet through OLE DB instead, with the provider string chosen by
    ''' Funcoes.RetornaProviderExcel from the file path. Only the sheet named Plan1 is read.
    ''' </summary>
    Private Sub ImportarPlanilhaExcelGrid()
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        Dim connectionString As String = Funcoes.RetornaProviderExcel(txtPathPlanilha.Text)
        ' space(1024) makes the query itself return InconsitImp as a text column of 1024 spaces
        ' per row.
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter("SELECT plan.*, space(1024) AS InconsitImp FROM [Plan1$] as plan", connectionString)
        Dim dt As New DataTable
        Try

            adapter.Fill(dt)
            DataGridView1.DataSource = dt
            If DataGridView1.Columns.Contains("ContaContabil") Then
                DataGridView1.Columns("ContaContabil").HeaderText = "ContaContabilSaidas"
            End If

            FormataDataGridView()
        Catch ex As Exception
            ' Any read or bind failure is rethrown with a "Erro Na Leitura do XLS" prefix, so the
            ' caller must catch it.
            Throw New Exception("Erro Na Leitura do XLS: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Picks a validator from cmbCadastro.Text. The Produtos, Produtos Simplificado and Parametros
    ''' Fiscais branches validate, report and jump to Fim themselves; the other branches only build
    ''' the validator and fall through to the shared late-bound call below. The text must be one of
    ''' the handled values.
    ''' </summary>
    Private Sub btnValidar_Click(sender As System.Object, e As System.EventArgs) Handles btnValidar.Click

        If cmbCadastro.Text = "-selecione-" Then
            MsgBox("Selecione a Tabela Para Validação", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        If MsgBox("Efetuar Validação Para a Tabela: " & cmbCadastro.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Inferred as Object, so every property set and ValidaImportacao call on it is resolved at
        ' run time on the concrete validator type.
        Dim objValidadorImportacao = New System.Object

        If cmbCadastro.Text = "Participante" Then
            objValidadorImportacao = New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        ElseIf cmbCadastro.Text = "Plano de Contas Contábil" Then
            objValidadorImportacao = New PlanoContasReferencial(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        ElseIf cmbCadastro.Text = "Produtos" Then
            ' Always True here; the same value goes to both product validations.
            Dim ImportarProdutosPreEffataNaBaseOperacional = True
            Dim p As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ' The login gets an "xls-" prefix and is cut to 30 characters: "operador01" becomes
            ' "xls-operador01", while a 40-character login keeps only its first 26 characters
            ' after the prefix.
            p.MySettingsUsuarioLogin = Mid("xls" & "-" & MySettingsUsuarioLogin.Trim(), 1, 30)
            ' Both validations run before the result is tested, so problems from both are
            ' collected in one pass.
            Dim loginValidoProduto = p.ValidaImportacao(DataGridView1, IndAtiv, RegimeTributario, PRD, INTE, TSPED, ImportarProdutosPreEffataNaBaseOperacional)
            Dim webserbasico = p.ValidaReferencialSPED(DataGridView1, MySettingsConnectionStringMYGASGER, CaixaEntrada, ImportarProdutosPreEffataNaBaseOperacional)
            If Not loginValidoProduto Or Not webserbasico Then
                DataGridView1.Columns("InconsitImp").Visible = True
                MsgBox("Houve Inconsistências. Importação Não Possível!", MsgBoxStyle.Critical, "MENSAGEM")
                ' When the EAN message is non-blank after trimming, it is shown in its own frmMsg
                ' dialog, besides the grid column.
                If p.msgErroEAN.Trim() <> "" Then
                    Dim msg = New frmMsg
                    msg.Texto = p.msgErroEAN
                    msg.ShowDialog()
                End If

                ' On failure, import and the combined validate-and-commit button are both blocked,
                ' and the user can only save the inconsistencies.
                btnImportar.Enabled = False
                btnValidarEfetivar.Enabled = False
                btnSalvarInconsitencia.Visible = True
            Else
                MsgBox("Validação do Conteúdo da Planilha Efetuada Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
                btnImportar.Enabled = True
                btnValidarEfetivar.Enabled = False
            End If
            ' Skips the shared validation at the end; the cursor is restored at Fim.
            GoTo Fim

        ElseIf cmbCadastro.Text = "Produtos x Emitentes" Then
            objValidadorImportacao = New ProdutoEmitente(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ' ProdutoEmitente gets these form settings through late-bound property sets before the
            ' shared ValidaImportacao call.
            objValidadorImportacao.CaixaEntrada = CaixaEntrada
            objValidadorImportacao.UsarBaseFisicaSPED = UsarBaseFisicaSPED
            objValidadorImportacao.TelaOrigem = TelaOrigem
            objValidadorImportacao.RelacionarProdutosNaoCadastrados = RelacionarProdutosNaoCadastrados
            objValidadorImportacao.PRD = PRD
        ElseIf cmbCadastro.Text = "Produtos x EAN Relacionados" Then
            objValidadorImportacao = New ProdutosEAN(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        ElseIf cmbCadastro.Text = "Impostos Federais" Then
            objValidadorImportacao = New ProdutosFederal(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ' The tax validators also need IndAtiv, besides what the shared call passes.
            objValidadorImportacao.IndAtiv = IndAtiv
        ElseIf cmbCadastro.Text = "Impostos SEFAZ" Then
            objValidadorImportacao = New ProdutosSefaz(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            objValidadorImportacao.IndAtiv = IndAtiv
        ElseIf cmbCadastro.Text = "Cadastro Ativo Imobilizado" Then
            objValidadorImportacao = New CadastroAtivoImobilizado(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        ElseIf cmbCadastro.Text = "Parametros Fiscais PIS/COFINS" Then
            ' The fiscal rule validators take CaixaEntrada and IndAtiv at construction, and the
            ' cmbCFOPDeFiltro combo in the call. No login is set on them, and on success only
            ' btnImportar is enabled; btnValidarEfetivar is left as it was.
            Dim objRegrasFederal As New RegrasFiscaisClassificacaoFederal(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada, IndAtiv)
            Dim loginValido = objRegrasFederal.ValidaImportacao(DataGridView1, cmbCFOPDeFiltro, IndAtiv, RegimeTributario)

            If Not loginValido Then
                MsgBox("Houve Inconsistências. Importação Não Possível!", MsgBoxStyle.Critical, "MENSAGEM")
                btnImportar.Enabled = False
                btnValidarEfetivar.Enabled = False
                btnSalvarInconsitencia.Visible = True
                DataGridView1.Columns("InconsitImp").Visible = True
            Else
                MsgBox("Validação Efetuada Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
                btnImportar.Enabled = True
            End If
            GoTo Fim
        ElseIf cmbCadastro.Text = "Parametros Fiscais IPI" Then
            Dim objRegrasFederalIPI As New RegrasFiscaisClassificacaoIPI(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada, IndAtiv)
            Dim loginValido = objRegrasFederalIPI.ValidaImportacao(DataGridView1, cmbCFOPDeFiltro, IndAtiv, RegimeTributario)
            If Not loginValido Then
                MsgBox("Houve Inconsistências. Importação Não Possível!", MsgBoxStyle.Critical, "MENSAGEM")
                btnImportar.Enabled = False
                btnValidarEfetivar.Enabled = False
                btnSalvarInconsitencia.Visible = True
                DataGridView1.Columns("InconsitImp").Visible = True
            Else
                MsgBox("Validação Efetuada Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
                btnImportar.Enabled = True
            End If
            GoTo Fim
        ElseIf cmbCadastro.Text = "Parametros Fiscais ICMS" Then
            Dim objRegrasSefaz As New RegrasFiscaisClassificacaoSefaz(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada, IndAtiv)
            Dim loginValido = objRegrasSefaz.ValidaImportacao(DataGridView1, cmbCFOPDeFiltro, IndAtiv, RegimeTributario)

            If Not loginValido Then
                MsgBox("Houve Inconsistências. Importação Não Possível!", MsgBoxStyle.Critical, "MENSAGEM")
                btnImportar.Enabled = False
                btnValidarEfetivar.Enabled = False
                btnSalvarInconsitencia.Visible = True
                DataGridView1.Columns("InconsitImp").Visible = True
            Else
                MsgBox("Validação Efetuada Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
                btnImportar.Enabled = True
            End If
            GoTo Fim
        ElseIf cmbCadastro.Text = "Parametros Fiscais ICMS-SN" Then
            Dim objRegrasSefaz As New RegrasFiscaisClassificacaoSefazSN(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada, IndAtiv)
            Dim loginValido = objRegrasSefaz.ValidaImportacao(DataGridView1, cmbCFOPDeFiltro, IndAtiv, RegimeTributario)
            If Not loginValido Then
                MsgBox("Houve Inconsistências. Importação Não Possível!", MsgBoxStyle.Critical, "MENSAGEM")
                btnImportar.Enabled = False
                btnValidarEfetivar.Enabled = False
                btnSalvarInconsitencia.Visible = True
                DataGridView1.Columns("InconsitImp").Visible = True
            Else
                MsgBox("Validação Efetuada Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
                btnImportar.Enabled = True
            End If
            GoTo Fim

        ElseIf cmbCadastro.Text = "Produtos Simplificado para Clientes Sem Revisão" Then
            Dim p As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            p.MySettingsUsuarioLogin = Mid("xls" & "-" & MySettingsUsuarioLogin.Trim(), 1, 30)
            ' Same flow as the Produtos branch, with a single validation and no
            ' ImportarProdutosPreEffataNaBaseOperacional flag.
            Dim loginValidoProduto = p.ValidaImportacaoProdutosSimplesClientesSemrevisao(DataGridView1, IndAtiv, RegimeTributario)
            If Not loginValidoProduto Then
                DataGridView1.Columns("InconsitImp").Visible = True
                MsgBox("Houve Inconsistências. Importação Não Possível!", MsgBoxStyle.Critical, "MENSAGEM")
                If p.msgErroEAN.Trim() <> "" Then
                    Dim msg = New frmMsg
                    msg.Texto = p.msgErroEAN
                    msg.ShowDialog()
                End If
                btnImportar.Enabled = False
                btnValidarEfetivar.Enabled = False
                btnSalvarInconsitencia.Visible = True
            Else
                MsgBox("Validação do Conteúdo da Planilha Efetuada Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
                btnImportar.Enabled = True
                btnValidarEfetivar.Enabled = False
            End If
            GoTo Fim
        End If

        ' Shared path for validators built above: login prefixing as in the Produtos branch, then
        ' the grid, IndAtiv and RegimeTributario are passed to the run-time type's
        ' ValidaImportacao.
        objValidadorImportacao.MySettingsUsuarioLogin = Mid("xls" & "-" & MySettingsUsuarioLogin.Trim(), 1, 30)
        Dim loginValido2 = objValidadorImportacao.ValidaImportacao(DataGridView1, IndAtiv, RegimeTributario)

        If Not loginValido2 Then
            DataGridView1.Columns("InconsitImp").Visible = True
            MsgBox("Houve Inconsistências. Importação Não Possível!", MsgBoxStyle.Critical, "MENSAGEM")
            btnImportar.Enabled = False
            btnValidarEfetivar.Enabled = False
            btnSalvarInconsitencia.Visible = True
        Else
            MsgBox("Validação do Conteúdo da Planilha Efetuada Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
            btnImportar.Enabled = True
            btnValidarEfetivar.Enabled = False
        End If

' Every branch that changed the cursor ends here; the early exits above leave before the cursor
' changes.
Fim:
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Asks twice, then writes the whole grid, InconsitImp column included, to the chosen file with
    ''' AlterarCabecalho False. Unlike btnExportar, the chosen extension is kept as typed.
    ''' </summary>
    Private Sub btnSalvarInconsitencia_Click(sender As System.Object, e As System.EventArgs) Handles btnSalvarInconsitencia.Click

        If MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." & vbNewLine & vbNewLine & "Exportar?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        If MsgBox("Deseja Salvar Conteúdo da Tela em uma Planilha Com a Coluna de Inconsistências?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Cleared so the dialog doesn't offer the last saved name.
        sfd.FileName = ""
        sfd.DefaultExt = "XLS"
        ' The "*.XLS*" pattern lists both .xls and .xlsx files.
        sfd.Filter = "Planilha Excel|*.XLS*"
        If sfd.ShowDialog() = DialogResult.OK Then
            Try
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                Funcoes.ExportToExcel(DataGridView1, sfd.FileName.Trim(), False, False)
                Me.Cursor = Cursors.Default
                MsgBox("Planilha Salva com Sucesso em: " & sfd.FileName.Trim())
            Catch ex As Exception
                ' The exception text is not shown; the user only learns that the file was not
                ' saved.
                MsgBox("Planilha Não Foi Salva.", MsgBoxStyle.Critical, "MENSAGEM")
            End Try
        End If
    End Sub

End Class

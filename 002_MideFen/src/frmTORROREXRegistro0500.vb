' Maintains a chart-of-accounts register through a Windows form. A filtered grid lists rows from
' PlanoContasReferencial.PopulaGridImpExp, and the edit fields mirror whichever row is entered.
' Saving hands GravaImportacao either an imported spreadsheet grid or a one-row grid built from
' the fields. An import goes through ImportarPlanilhaGrid, which reads the workbook's first table
' over OLE DB and appends an Inconsistencias column, and then btnValidar_Click runs
' ValidaImportacao over it. Load must run first, because it fills the tax flags, defaults
' ConnectionStringSPED and may lock maintenance; each handler then builds its own
' PlanoContasReferencial from the three connection strings.
Imports System.Data.OleDb
Imports TORROREXWebServices.RalvaNia
Public Class frmTORROREXRegistro0500
    ''' <summary>
    ''' Shared helper instance used for the tax-flag lookup, the Excel provider string and the grid
    ''' export.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    Dim strSqlectSQL As String = ""
    Dim DB As New Data.OleDb.OleDbConnection
    Dim cmd As New Data.OleDb.OleDbCommand
    Dim objTran As Data.OleDb.OleDbTransaction
    Dim RS As Data.OleDb.OleDbDataReader

    Dim SQL As String = ""
    ''' <summary>
    ''' The public fields carry settings into the form; Load passes CaixaEntrada, RegimeTributario,
    ''' UF and CaixaEntradaBaseRelacionaProduto to RecuperaFlagsTributarias, and the connection
    ''' strings feed every PlanoContasReferencial built here.
    ''' </summary>
    Public PRD As String = "N"
    Public INTE As String = "N"
    Public TSPED As String = "N"
    Public MySettingsPerfilUsuario As String = ""
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public MySettingsIDCentralizador As String = ""
    Public RegimeTributario As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public CaixaEntradaBaseRelacionaProduto As String = ""
    Public IndAtiv As String = ""
    Public TelaOrigem As String = ""
    Public EstaServidorHistorico As String = ""
    Public ConnectionStringSPED As String = ""
    Public CaixaEntrada As String = ""
    Public UF As String = ""
    ''' <summary>
    ''' Set only in Load when the selected inbox differs from the reference inbox; once True,
    ''' Import, Save and New stay disabled for the life of the form.
    ''' </summary>
    Private ManutencaoProibida As Boolean = False
    Private UsarBaseFisicaSPED As Boolean = False

#Region "Ações Botões e Menus do ToolStrip"

    Private Sub btnSair_Click(sender As System.Object, e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the edit fields to a blank account, enables Save and clears import mode by disabling
    ''' Validate. RowEnter, delete and save call it too, so it must stay free of prompts.
    ''' </summary>
    Private Sub btnNova_Click(sender As System.Object, e As System.EventArgs) Handles btnNova.Click
        btnSalvar.Enabled = True
        btnValidar.Enabled = False

        cmbCodigoNaturezaGrupo.SelectedIndex = -1
        cmbIndicadorTipoConta.SelectedIndex = -1
        txtNivelConta.Text = ""
        txtCodigoConta.Text = ""
        txtNomeConta.Text = ""
        txtCodCtaRef.Text = ""
        txtCNPJEstab.Text = ""
        ' DateTime.Now is converted implicitly to text in the current culture, and the mask
        ' decides which characters are kept.
        mskDT_ALT.Text = DateTime.Now
        txtInicial.Text = ""
        txtFinal.Text = ""
        ' The items are cleared before they are added because this handler runs on every row
        ' enter; without the Clear the lists would grow with duplicates. The first two characters
        ' of each item (and the first one below) are the codes that RowEnter and LevaGrid2 take
        ' with Substring.
        cmbCodigoNaturezaGrupo.Items.Clear()
        cmbCodigoNaturezaGrupo.Items.Add("01 - Contas de ativo")
        cmbCodigoNaturezaGrupo.Items.Add("02 - Contas de passivo")
        cmbCodigoNaturezaGrupo.Items.Add("03 - Patrimônio líquido")
        cmbCodigoNaturezaGrupo.Items.Add("04 - Contas de resultado")
        cmbCodigoNaturezaGrupo.Items.Add("05 - Contas de compensação")
        cmbCodigoNaturezaGrupo.Items.Add("09 - Outras")

        cmbIndicadorTipoConta.Items.Clear()
        cmbIndicadorTipoConta.Items.Add("S - Sintética (grupo de contas)")
        cmbIndicadorTipoConta.Items.Add("A - Analítica (conta)")
    End Sub

    ''' <summary>
    ''' Needs at least one selected row and a Yes answer. ExcluiItem receives the grid itself and
    ''' decides from it what to remove. Afterwards the fields are reset and the grid is reloaded
    ''' whether or not the deletion succeeded.
    ''' </summary>
    Private Sub btnExcluirLinha_Click(sender As System.Object, e As System.EventArgs) Handles btnExcluirLinha.Click
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        If MsgBox("Deseja Excluir o(s) Registro(s) Selecionado(s) ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub

        Dim strEstabsSelecionados As String = ""
        Dim ObjectOrc As New Object
        Dim ExcluiuComSucesso As Boolean = False
        ' ObjectOrc is typed As Object, so MySettingsUsuarioLogin and ExcluiItem are resolved at
        ' run time rather than checked when compiling.
        ObjectOrc = New PlanoContasReferencial(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        ObjectOrc.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        ExcluiuComSucesso = ObjectOrc.ExcluiItem(DataGridView1)
        If ExcluiuComSucesso = True Then
            MsgBox("Exclusão Efetuada Com Sucesso", MsgBoxStyle.Information, "MENSAGEM")
        End If
        btnNova_Click(btnNova, e)
        btnRefresh_Click(btnRefresh, e)
    End Sub

    Private Sub frmTORROREXRegistro0500_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim bEstaServidorHistorico As String = ""
        Dim UsaSegundoIdiomaPortanto As String = ""
        Dim EstadoCliente As String = ""
        Dim MunicipioCliente As String = ""
        Dim CodigoMunicipio As String = ""
        Dim AtividadeEconomica As String = ""
        Dim SubtipoAtividadeEconomica As String = ""
        Dim Grupo As String = ""

        ' Reads the tax flags for CaixaEntrada from the centralizer database; the reference-inbox
        ' value it fills is what the check below compares against.
        Call Funcoes.RecuperaFlagsTributarias(MySettingsConnectionStringCENTRALIZADOR, CaixaEntrada, RegimeTributario, bEstaServidorHistorico, UF, CaixaEntradaBaseRelacionaProduto, UsaSegundoIdiomaPortanto, EstadoCliente, MunicipioCliente, CodigoMunicipio, AtividadeEconomica, Grupo, False, SubtipoAtividadeEconomica)

        ' These three CaixaEntrada values are exempt from the reference-inbox check and never lock
        ' maintenance.
        If CaixaEntrada <> "03376054000144" And
           CaixaEntrada <> "97538516000126" And
           CaixaEntrada <> "13941798000118" Then
            ' A blank reference inbox never locks the form. A non-blank one that differs from
            ' CaixaEntrada shows the warning and sets ManutencaoProibida; a reference equal to
            ' CaixaEntrada leaves maintenance open.
            If CaixaEntradaBaseRelacionaProduto.Trim.Length <> 0 And CaixaEntrada <> CaixaEntradaBaseRelacionaProduto Then
                MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & "Operações de Manutenção do Cadastro estarão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
                ManutencaoProibida = True
            End If
        End If

        ' Falls back to the centralizer connection when no SPED connection was given. It must run
        ' before the refresh, because every PlanoContasReferencial receives ConnectionStringSPED.
        If ConnectionStringSPED.Length = 0 Then ConnectionStringSPED = MySettingsConnectionStringCENTRALIZADOR

        ' The grid is bound before formatting, because FormataDataGridView indexes columns by name
        ' and they exist only after binding.
        btnRefresh_Click(btnRefresh, e)

        FormataDataGridView()

        ' Only Import, Save and New are disabled; the grid still loads and the filters still work
        ' for viewing.
        If ManutencaoProibida = True Then
            btnImportar.Enabled = False
            btnSalvar.Enabled = False
            btnNova.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes either the imported grid or the single account in the edit fields, chosen by the mode
    ''' flag described below, then resets the form and reloads the grid.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btnSalvar.Click
        If MsgBox("Deseja salvar o registro?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Try
            Dim ObjectOrc As New Object
            ' ObjectOrc performs the write. oPlanoContasReferencial is built with no filter
            ' properties set, so the listing it loads shows whether the register already holds
            ' rows.
            ObjectOrc = New PlanoContasReferencial(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ObjectOrc.MySettingsUsuarioLogin = MySettingsUsuarioLogin
            Dim oPlanoContasReferencial As New PlanoContasReferencial(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            Dim dsPlanoContasReferencial As New DataSet
            Call oPlanoContasReferencial.PopulaGridImpExp(dsPlanoContasReferencial, "")
            Dim strVigenciaFinal As String = ""

            ' btnValidar.Enabled doubles as the mode flag: True means the grid holds an imported
            ' spreadsheet, False means a single account typed into the edit fields.
            ' btnImportar_Click sets it and btnNova_Click clears it; a row click keeps it.
            If btnValidar.Enabled = True Then
                ' With an empty register no end date is asked for, and strVigenciaFinal stays
                ' empty when passed to GravaImportacao.
                If dsPlanoContasReferencial.Tables(0).Rows.Count = 0 Then
                Else
RetornaData:
                    ' Leaving the box blank or cancelling returns an empty string, which abandons
                    ' the whole save without writing.
                    strVigenciaFinal = InputBox("Para importar um novo Plano de Contas, é necessário informar a vigência final do plano anterior. Por favor, informe a data abaixo:", "ATENÇÃO!")
                    If strVigenciaFinal.Trim.Length = 0 Then Exit Sub
                    Dim MensagemVF As String = ""
                    MensagemVF &= "A Vigência Final deve ser menor ou igual a Inicial que está nessa importação."


                    If IsDate(strVigenciaFinal) = False Then
                        MsgBox("Data Inválida!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "MENSAGEM")
                        Exit Sub
                    End If

                    ' Every imported row must start strictly after the entered date. Because the
                    ' test is <=, a row whose start equals the entered date fails, the error is
                    ' shown and the prompt reopens.
                    For c = 0 To DataGridView1.Rows.Count - 1
                        ' CDate parses the cell text in the current culture; a blank or unparsable
                        ' cell throws and lands in the outer Catch.
                        If CDate(DataGridView1.Rows.Item(c).Cells("DataInicioVigencia").Value.ToString.Trim) <= CDate(strVigenciaFinal) Then
                            MsgBox(MensagemVF, vbCritical + vbOKOnly, "ERRO")
                            GoTo RetornaData
                        End If
                    Next
                End If

                ' The progress bar and label go to GravaImportacao together with the entered end
                ' date, which is empty when the register was empty.
                If ObjectOrc.GravaImportacao(DataGridView1, ProgressBar1, lblUltimoRegistro, TelaOrigem, strVigenciaFinal) = True Then
                    MsgBox("Importação efetuada com sucesso!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
                End If
            Else
                ' Manual mode: LevaGrid2 checks the fields and builds a one-row DataGridView2.
                ' When a check fails it clears that grid, so the Rows.Count test below skips the
                ' write.
                LevaGrid2()
                If DataGridView2.Rows.Count > 0 Then
                    If ObjectOrc.GravaImportacao(DataGridView2, ProgressBar1, lblUltimoRegistro, TelaOrigem, "") = True Then
                        MsgBox("Inclusão Efetuada com Sucesso!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
                    End If
                End If
            End If


            ' Runs after either path, even when GravaImportacao returned False, leaving the form
            ' in its blank, non-import state.
            btnValidar.Enabled = False
            btnSalvar.Enabled = False
            btnNova_Click(btnNova, e)
            btnRefresh_Click(btnRefresh, e)
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Called after every rebind, because the columns are generated again from the new data source
    ''' and lose their sizing and headers.
    ''' </summary>
    Private Sub FormataDataGridView()
        DataGridView1.DefaultCellStyle.NullValue = ""
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False

        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = True
        DataGridView1.AllowUserToResizeRows = False

        Dim alternatingCellStyle2 As New DataGridViewCellStyle()
        alternatingCellStyle2.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.AlternatingRowsDefaultCellStyle = alternatingCellStyle2

        ' All three branches set the same mode, so every column, including Inconsistencias, is
        ' sized to its displayed cells.
        For c = 0 To DataGridView1.ColumnCount - 1
            If c = DataGridView1.ColumnCount - 1 And DataGridView1.Columns(c).Name = "Inconsistencias" Then
                DataGridView1.Columns.Item(c).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            ElseIf c = DataGridView1.ColumnCount - 1 Then
                DataGridView1.Columns.Item(c).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                DataGridView1.Columns.Item(c).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next

        DataGridView1.ReadOnly = True
        DataGridView1.MultiSelect = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        DataGridView1.RowHeadersVisible = False

        ' These lines require the named columns; a spreadsheet without them throws here, and the
        ' import, validate and refresh handlers report that through their Catch blocks.
        DataGridView1.Columns.Item("DataInicioVigencia").HeaderText = "Data Vigência Inicial"
        DataGridView1.Columns.Item("DataFimVigencia").HeaderText = "Data Vigência Final"
        DataGridView1.Columns.Item("DataInclusaoAlteracao").HeaderText = "Data de Alteração/Inclusão"
        DataGridView1.Columns.Item("CodigoNaturezaGrupo").HeaderText = "Código de Natureza do Grupo"
        DataGridView1.Columns.Item("IndicadorTipoConta").HeaderText = "Indicador do Tipo de Conta"
        DataGridView1.Columns.Item("NivelConta").HeaderText = "Nível de Conta"
        DataGridView1.Columns.Item("CodigoConta").HeaderText = "Código da Conta"
        DataGridView1.Columns.Item("NomeConta").HeaderText = "Nome da Conta"
        DataGridView1.Columns.Item("CodigoContaRef").HeaderText = "Código da conta correlacionada no Plano de Contas"
        DataGridView1.Columns.Item("CNPJEstab").HeaderText = "CNPJ do estabelecimento"
    End Sub

    ''' <summary>
    ''' Clears the grid completely, including its columns, then loads the workbook's first table and
    ''' binds it with an extra Inconsistencias column.
    ''' </summary>
    Private Sub ImportarPlanilhaGrid(ByVal caminho As String)
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()

        Dim arq As String
        ' RetornaProviderExcel turns the file path into an OLE DB connection string, which is used
        ' both for the schema read and for the data query.
        arq = Funcoes.RetornaProviderExcel(caminho)

        Dim nomeDaTabela As String = ""
        Using OleDbConnectionPlan As New OleDbConnection(arq)
            OleDbConnectionPlan.Open()
            ' The schema query lists the workbook's tables, and the first row the provider returns
            ' is taken as the sheet to read. With no rows the name stays empty and the message
            ' below is shown.
            Dim dadosEsquema As DataTable = OleDbConnectionPlan.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing)
            If dadosEsquema IsNot Nothing AndAlso dadosEsquema.Rows.Count > 0 Then
                nomeDaTabela = dadosEsquema.Rows(0)("TABLE_NAME").ToString()
            End If
        End Using

        If String.IsNullOrEmpty(nomeDaTabela) Then
            MsgBox("Não foi possível encontrar uma tabela (aba) na planilha.", MsgBoxStyle.Critical, "Erro")
        Else
            ' space(1024) adds a blank text column named Inconsistencias to every row, which gives
            ' ValidaImportacao a place to write per-row messages and lets btnValidar_Click show or
            ' hide the column.
            Dim cmd As New OleDbDataAdapter("SELECT plan.*, space(1024) AS Inconsistencias FROM [" & nomeDaTabela & "] as plan", arq)
            Dim t As New DataTable
            Try
                cmd.Fill(t)
                DataGridView1.DataSource = t
            Catch e1 As Exception
                MsgBox("Erro Na Leitura do XLS: " & e1.Message, MsgBoxStyle.Critical, "MENSAGEM")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads the "Template" listing into the grid, exports it to Excel and then refreshes, so the
    ''' grid goes back to the filtered register afterwards.
    ''' </summary>
    Private Sub btnTemplate_Click(sender As System.Object, e As System.EventArgs) Handles btnTemplate.Click
        Try
            Dim oPlanoContasReferencial As New PlanoContasReferencial(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            Dim dsPlanoContasReferencial As New DataSet

            Call oPlanoContasReferencial.PopulaGridImpExp(dsPlanoContasReferencial, "Template")

            DataGridView1.DataSource = Nothing
            DataGridView1.DataSource = dsPlanoContasReferencial
            DataGridView1.DataMember = "TabPlanoContasReferencial"

            ' The template export passes False as its third argument, while btnExportarExcel_Click
            ' passes True for the same position.
            Call Funcoes.ExportToExcel(DataGridView1, "", False, False)

            Call btnRefresh_Click(sender, e)

        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    Private Sub btnImportar_Click(sender As System.Object, e As System.EventArgs) Handles btnImportar.Click
        Try
            ' Validate is enabled only after the user confirms a chosen file; cancelling either
            ' dialog turns import mode off.
            ofd.FileName = ""
            ofd.DefaultExt = ""
            ofd.Filter = "Planilha Excel|*.XLS*"
            If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim strMensagem As String = "Deseja Importar para a Grid os Dados da Panilha como especificado:" & vbNewLine
                strMensagem &= vbNewLine & "Origem: " & ofd.FileName
                ' The sheet name and version in this prompt are fixed text; ImportarPlanilhaGrid
                ' reads whichever table the provider lists first.
                strMensagem &= vbNewLine & "Dados na Aba: [Plan1$]"
                strMensagem &= vbNewLine & "Excel Versão: 2007"
                strMensagem &= vbNewLine & vbNewLine & "Continua?"
                If MsgBox(strMensagem, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                    btnValidar.Enabled = False
                    Exit Sub
                End If
                ' Import mode is set before loading, so it is on even if the read then fails. Save
                ' is enabled after the load, before any validation has run.
                btnValidar.Enabled = True
                ImportarPlanilhaGrid(ofd.FileName)
                FormataDataGridView()
                MsgBox("Planilha Importada para a grid!", MsgBoxStyle.Information, "MESAGEM")
                btnSalvar.Enabled = True
            Else
                btnValidar.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the register using the filter boxes. Load, Save, delete and the
    ''' template export all call it to resynchronise the grid.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        Try
            Dim oPlanoContasReferencial As New PlanoContasReferencial(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ' Each filter box is trimmed and copied into the matching property of the new
            ' PlanoContasReferencial before the query runs.
            oPlanoContasReferencial.DataInicioVigencia = txtPesq_InicioVigencia.Text.Trim
            oPlanoContasReferencial.CodigoNaturezaGrupo = txtPesq_Codigo_Natureza.Text.Trim
            oPlanoContasReferencial.IndicadorTipoConta = txtPesq_IndicadorTpConta.Text.Trim
            oPlanoContasReferencial.NivelConta = txtPesq_NivelConta.Text.Trim
            oPlanoContasReferencial.CodigoConta = txtPesq_CodigoConta.Text.Trim
            oPlanoContasReferencial.NomeConta = txtPesq_NomeConta.Text.Trim
            oPlanoContasReferencial.CodigoContaRef = txtPesq_CodContaRef.Text.Trim
            oPlanoContasReferencial.CNPJEstab = txtPesq_CNPJEstab.Text.Trim

            Dim dsPlanoContasReferencial As New DataSet
            Call oPlanoContasReferencial.PopulaGridImpExp(dsPlanoContasReferencial, "")
            DataGridView1.DataSource = dsPlanoContasReferencial
            ' The DataMember must match the table name that PopulaGridImpExp creates in the
            ' DataSet, or the grid binds nothing.
            DataGridView1.DataMember = "TabPlanoContasReferencial"

            FormataDataGridView()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
        End Try
    End Sub

    Private Sub btnValidar_Click(sender As System.Object, e As System.EventArgs) Handles btnValidar.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim ObjectOrc As New Object
            ObjectOrc = New PlanoContasReferencial(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ' The login is prefixed with "xls-" and cut to 30 characters. For example, a
            ' 40-character login becomes "xls-" followed by its first 26 characters.
            ObjectOrc.MySettingsUsuarioLogin = Mid("xls-" & MySettingsUsuarioLogin.Trim, 1, 30)
            ' The grid must come from an import; without the "Inconsistencias" column the Visible
            ' lines throw, and the Catch reports the error.
            If Not ObjectOrc.ValidaImportacao(DataGridView1, IndAtiv, RegimeTributario) Then
                ' A failed validation shows the Inconsistencias column and keeps Save disabled; a
                ' successful one hides the column and enables Save.
                DataGridView1.Columns.Item("Inconsistencias").Visible = True
                MsgBox("Houve Inconsistências. Importação Não Possível!", MsgBoxStyle.Critical, "MENSAGEM")
                btnSalvar.Enabled = False
            Else
                DataGridView1.Columns.Item("Inconsistencias").Visible = False
                MsgBox("Validação do Conteúdo da Planilha Efetuada Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
                btnSalvar.Enabled = True
            End If
            ' Formatting is applied again after the visibility change so the column sizes fit the
            ' shown columns.
            FormataDataGridView()
        Catch ex As Exception
            btnSalvar.Enabled = False
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM DE ERRO")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnExportarExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnExportarExcel.Click
        Try
            ' Exports whatever the grid currently holds: the filtered register or an imported
            ' sheet.
            Call Funcoes.ExportToExcel(DataGridView1, "", True, False)

        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the entered row into the edit fields. e.RowIndex is the row being entered, which may
    ''' differ from the current selection while the selection changes.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        Try
            If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
            ' Resets the fields and reloads the combo items before matching. It also enables Save
            ' and disables Validate; in import mode both button states are restored afterwards.
            Dim ModoImportacao As Boolean = btnValidar.Enabled
            Dim SalvarHabilitado As Boolean = btnSalvar.Enabled
            btnNova_Click(sender, e)
            If ModoImportacao = True Then
                btnValidar.Enabled = True
                btnSalvar.Enabled = SalvarHabilitado
            End If

            ' Matches the first two characters of each item against the cell. For example, a cell
            ' holding "04" selects "04 - Contas de resultado"; with no match the combo stays at
            ' -1.
            For c = 0 To cmbCodigoNaturezaGrupo.Items.Count - 1
                If cmbCodigoNaturezaGrupo.Items(c).ToString.Substring(0, 2) = DataGridView1.Rows.Item(e.RowIndex).Cells("CodigoNaturezaGrupo").Value.ToString.Trim Then
                    cmbCodigoNaturezaGrupo.SelectedIndex = c
                    Exit For
                End If
            Next

            ' The same matching on one character, so "A" selects the analytic-account item.
            For c = 0 To cmbIndicadorTipoConta.Items.Count - 1
                If cmbIndicadorTipoConta.Items(c).ToString.Substring(0, 1) = DataGridView1.Rows.Item(e.RowIndex).Cells("IndicadorTipoConta").Value.ToString.Trim Then
                    cmbIndicadorTipoConta.SelectedIndex = c
                    Exit For
                End If
            Next

            ' Bound null cells hold DBNull, whose ToString is empty. Any exception here, such as a
            ' column missing from an imported sheet, is swallowed, which can leave the fields
            ' partly filled.
            txtNivelConta.Text = DataGridView1.Rows.Item(e.RowIndex).Cells("NivelConta").Value.ToString.Trim
            txtCodigoConta.Text = DataGridView1.Rows.Item(e.RowIndex).Cells("CodigoConta").Value.ToString.Trim
            txtNomeConta.Text = DataGridView1.Rows.Item(e.RowIndex).Cells("NomeConta").Value.ToString.Trim
            txtCodCtaRef.Text = DataGridView1.Rows.Item(e.RowIndex).Cells("CodigoContaRef").Value.ToString.Trim
            txtCNPJEstab.Text = DataGridView1.Rows.Item(e.RowIndex).Cells("CNPJEstab").Value.ToString.Trim
            mskDT_ALT.Text = DataGridView1.Rows.Item(e.RowIndex).Cells("DataInclusaoAlteracao").Value.ToString.Trim
            txtInicial.Text = DataGridView1.Rows.Item(e.RowIndex).Cells("DataInicioVigencia").Value.ToString.Trim
            txtFinal.Text = DataGridView1.Rows.Item(e.RowIndex).Cells("DataFimVigencia").Value.ToString.Trim
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtCNPJEstab_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCNPJEstab.KeyPress
        ' Only digits and control keys such as Backspace are accepted as typed keys.
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then e.Handled = True
    End Sub

    Private Sub btnLimparFiltros_Click(sender As Object, e As EventArgs) Handles btnLimparFiltros.Click
        ' Clears the filter boxes only; the grid keeps its rows until the next Refresh.
        txtPesq_InicioVigencia.Text = ""
        txtPesq_Codigo_Natureza.Text = ""
        txtPesq_IndicadorTpConta.Text = ""
        txtPesq_NivelConta.Text = ""
        txtPesq_CodigoConta.Text = ""
        txtPesq_NomeConta.Text = ""
        txtPesq_CodContaRef.Text = ""
        txtPesq_CNPJEstab.Text = ""
    End Sub

    'DataGrid 2 - Rotinas
    Private Sub MontaDataGrid(ByRef dgv As DataGridView)
        ' Builds unbound text columns in the same order as the values in LevaGrid2's Rows.Add.
        ' Their names mirror DataGridView1's bound columns, so both grids expose the same column
        ' names to GravaImportacao.
        Try
            dgv.DataSource = Nothing
            dgv.Rows.Clear()
            dgv.Columns.Clear()

            Dim col0 As New DataGridViewTextBoxColumn
            col0.Name = "DataInicioVigencia"
            Dim col1 As New DataGridViewTextBoxColumn
            col1.Name = "DataFimVigencia"
            Dim col2 As New DataGridViewTextBoxColumn
            col2.Name = "CodigoNaturezaGrupo"
            Dim col3 As New DataGridViewTextBoxColumn
            col3.Name = "IndicadorTipoConta"
            Dim col4 As New DataGridViewTextBoxColumn
            col4.Name = "NivelConta"
            Dim col5 As New DataGridViewTextBoxColumn
            col5.Name = "CodigoConta"
            Dim col6 As New DataGridViewTextBoxColumn
            col6.Name = "NomeConta"
            Dim col7 As New DataGridViewTextBoxColumn
            col7.Name = "CodigoContaRef"
            Dim col8 As New DataGridViewTextBoxColumn
            col8.Name = "CNPJEstab"
            Dim col9 As New DataGridViewTextBoxColumn
            col9.Name = "DataInclusaoAlteracao"

            dgv.Columns.Add(col0)
            dgv.Columns.Add(col1)
            dgv.Columns.Add(col2)
            dgv.Columns.Add(col3)
            dgv.Columns.Add(col4)
            dgv.Columns.Add(col5)
            dgv.Columns.Add(col6)
            dgv.Columns.Add(col7)
            dgv.Columns.Add(col8)
            dgv.Columns.Add(col9)
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    ''' <summary>
    ''' Checks the edit fields and, when every check passes, puts them as one row into
    ''' DataGridView2. Missing required fields and invalid values are gathered in two separate lists
    ''' so both appear in one message.
    ''' </summary>
    Sub LevaGrid2()
        Dim erro As Boolean = False
        Dim validaForm As Boolean = False
        Dim constring_nao_preenchido As String = ""
        Dim constring_valores_invalidos As String = ""

        If txtInicial.Text.Trim = "" Then
            constring_nao_preenchido += "- Vigência Inicial" & vbNewLine
            erro = True
        End If
        If cmbCodigoNaturezaGrupo.SelectedIndex = -1 Then
            constring_nao_preenchido += "- Código da Natureza do Grupo " & vbNewLine
            erro = True
        End If
        If cmbIndicadorTipoConta.SelectedIndex = -1 Then
            constring_nao_preenchido += "- Indicador do Tipo da Conta " & vbNewLine
            erro = True
        End If
        If txtNivelConta.Text.Trim().Length = 0 Then
            constring_nao_preenchido += "- Nível da Conta " & vbNewLine
            erro = True
        End If
        If txtCodigoConta.Text.Trim().Length = 0 Then
            constring_nao_preenchido += "- Código da Conta " & vbNewLine
            erro = True
        End If
        If txtNomeConta.Text.Trim().Length = 0 Then
            constring_nao_preenchido += "- Nome da Conta " & vbNewLine
            erro = True
        End If
        ' Removing the slashes must leave at least eight characters; a complete dd/MM/yyyy entry
        ' leaves exactly eight.
        If mskDT_ALT.Text.Replace("/", "").Length = 0 Or mskDT_ALT.Text.Replace("/", "").Length < 8 Then
            validaForm = True
            constring_valores_invalidos += "- Data da Alteração/Inclusão " & vbNewLine
        End If

        ' The CNPJ is optional, but if anything is typed it needs at least 14 characters. An empty
        ' box passes, and 13 digits are rejected.
        If txtCNPJEstab.Text.Length <> 0 And txtCNPJEstab.Text.Length < 14 Then
            validaForm = True
            constring_valores_invalidos += "- CNPJ do Estabelecimento " & vbNewLine
        End If

        Dim msg As String = ""

        If erro = True Then
            msg &= "Existem campos não preenchidos: " & vbNewLine
            msg &= constring_nao_preenchido
        End If
        If validaForm = True Then
            msg &= vbNewLine
            msg &= "Existem campos com valores inválidos: " & vbNewLine
            msg &= constring_valores_invalidos
        End If

        ' Any message clears DataGridView2, which is what tells btnSalvar_Click not to write.
        If msg.Trim.Length <> 0 Then
            DataGridView2.Rows.Clear()
            MsgBox(msg, MsgBoxStyle.Critical, "ATENÇÃO")
            Exit Sub
        Else
            If DataGridView2.Rows.Count > 0 Then DataGridView2.Rows.Clear()

            ' The columns are rebuilt before adding, and the combo texts are cut to their code
            ' prefixes ("04", "A") so the row holds codes rather than descriptions.
            MontaDataGrid(DataGridView2)
            DataGridView2.Rows.Add(txtInicial.Text, txtFinal.Text, cmbCodigoNaturezaGrupo.Text.Substring(0, 2), cmbIndicadorTipoConta.Text.Substring(0, 1), txtNivelConta.Text.Trim, txtCodigoConta.Text.Trim, txtNomeConta.Text.Trim, txtCodCtaRef.Text.Trim, txtCNPJEstab.Text.Trim, mskDT_ALT.Text)
        End If
    End Sub

    ''' <summary>
    ''' When a parsable start date is entered, it is copied into the alteration date so the two
    ''' agree by default.
    ''' </summary>
    Private Sub txtInicial_LostFocus(sender As Object, e As EventArgs) Handles txtInicial.LostFocus
        If txtInicial.Text.Trim <> "" Then
            If IsDate(txtInicial.Text) = True Then mskDT_ALT.Text = txtInicial.Text
        End If
    End Sub

    ''' <summary>
    ''' When a keystroke is refused by the mask, the alteration date is replaced with the start-date
    ''' text if there is one; any error from that assignment is ignored.
    ''' </summary>
    Private Sub mskDT_ALT_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskDT_ALT.MaskInputRejected
        Try
            If txtInicial.Text.Trim <> "" Then
                mskDT_ALT.Text = txtInicial.Text
            End If
        Catch ex As Exception

        End Try

    End Sub
#End Region
End Class

''' <summary>
''' Windows form that deactivates, activates or deletes products in bulk, or wipes the whole product
''' catalogue. The caller sets the public connection strings, the login and OrigemTela before
''' showing it. Form_Load uses OrigemTela to choose the layout and copies it into
''' btnAcaoEmLote.Text. The grid is then filled either from a database search for products without
''' movement or from sheet Plan1 of a chosen Excel file. The action button later dispatches on that
''' same text to one of the Processar routines, and each routine delegates the database work to a
''' Produtos instance built from the three connection strings.
''' </summary>
Public Class frmProdutoDesativarSemMovimento

    'Objetos, Variaveis e Constantes
    Private Funcoes As New TORROREXMonitorFuncoes
    Private DataMinima As Date
    Private CompetenciaInicial As Date

    'ACESSO A DADOS
    Private DB As New OleDb.OleDbConnection
    Private cmd As New OleDb.OleDbCommand
    Private RS As OleDb.OleDbDataReader
    Private SQL As String = ""
    Private dtAdapter As New OleDb.OleDbDataAdapter
    Private Dataset As New DataSet

    'Declaração de Variáveis que Receberão as "Settings" da tela de login:
    Public MySettingsUsuarioLogin As String = ""
    Public MySettingsConnectionStringSPED As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public CaixaEntrada As String = ""
    Public CaixaEntradaBaseRelacionaProduto As String = ""
    Public NomeDatabaseSPED As String = ""
    Public SPEDX As String = ""
    Public GGETX As String = ""
    Public TSPED As String = ""
    Public OrigemTela As String = ""
    Public WSProducaoPRD As String = ""
    Public TextoMotivo As String = ""
    Dim PeriodoDe As Date

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' All three groups start hidden; only the group matching OrigemTela is shown, so an
        ' unrecognised OrigemTela leaves an empty form.
        grpDesativar.Visible = False
        grpLimpeza.Visible = False
        GroupOpcoes.Visible = False

        If OrigemTela = "DESATIVAR" Or OrigemTela = "DELETAR PRODUTOS NA GRID" Or OrigemTela = "ATIVAR / DESATIVAR POR LOTE" Then
            ' btnAcaoEmLote_Click compares this text against the same literals, so the OrigemTela
            ' strings and the dispatch strings must stay identical.
            btnAcaoEmLote.Text = OrigemTela
            Me.Width = 640
            Me.Height = 405
            grpDesativar.Top = 30
            grpDesativar.Left = 15
            grpDesativar.Visible = True
            If OrigemTela = "DESATIVAR" Then
                Me.Text = "Desativar Produtos sem Escrituração - (" & Me.CaixaEntrada & ")"
            ElseIf OrigemTela = "DELETAR PRODUTOS NA GRID" Then
                Me.Text = "Excluir Produtos do Cadastro - (" & Me.CaixaEntrada & ")"
                ' Only the DESATIVAR search uses a month, so the competence picker is hidden for
                ' the spreadsheet-driven modes.
                lblCompetencia.Visible = False
                txtCompetencia.Visible = False
            ElseIf OrigemTela = "ATIVAR / DESATIVAR POR LOTE" Then
                Me.Text = "Ativar / Desativar Produtos do Cadastro em Lote - (" & Me.CaixaEntrada & ")"
                lblCompetencia.Visible = False
                txtCompetencia.Visible = False
                GroupOpcoes.Visible = True
                ' Deactivation is the preselected default in lot mode; ProcessarDesativacaoLote
                ' reads btnAtivar to choose the mode.
                btnAtivar.Checked = False
                btnDesativar.Checked = True
            End If


        ElseIf OrigemTela = "LIMPAR" Then
            Me.Text = "Eliminar (Limpar) Todo o Cadastro de Produtos - (" & Me.CaixaEntrada & ")"
            Me.Width = 640
            Me.Height = 305
            grpLimpeza.Top = 50
            grpLimpeza.Left = 15

            ' Clears the counters that LimpezaGeralCadastroProdutos fills when btnLimpar runs.
            lblProdutos.Text = ""
            lblProdutosFederal.Text = ""
            lblProdutosSefaz.Text = ""
            lblProdutosCB.Text = ""
            lblProdutos_NCM.Text = ""
            lblProdutoEmitente.Text = ""
            grpLimpeza.Visible = True

        End If

    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        ' Dispose follows Close to release the form's resources right away, since it is not
        ' reused.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnPesquisar_Click(sender As Object, e As EventArgs) Handles btnPesquisar.Click

        Dim xProdutos As Produtos

        If OrigemTela = "DESATIVAR" Then

            xProdutos = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, MySettingsConnectionStringSPED)

            ' Only the year and month of txtCompetencia are passed; the day part of the picker is
            ' ignored. The result must carry the Produto and Descricao columns that
            ' ProcessarDesativacao reads.
            xProdutos.BuscarProdutosSemMovimento_Select(DataGridView1, txtCompetencia.Value.Year, txtCompetencia.Value.Month, CaixaEntrada, CaixaEntradaBaseRelacionaProduto, NomeDatabaseSPED)

        ElseIf OrigemTela = "DELETAR PRODUTOS NA GRID" Then

            ' The data source is unbound first because Rows.Clear throws on a data-bound
            ' DataGridView.
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.Columns.Clear()

            Dim dlg As New OpenFileDialog
            dlg.Filter = "Planilha Excel|*.xls;*.xlsx"
            Dim xFileExcel = ""

            ' Cancelling the dialog leaves the grid empty, so the formatting step below is skipped
            ' because there are no columns.
            If dlg.ShowDialog = DialogResult.OK Then
                xFileExcel = dlg.FileName()

                Dim xPergunta = "Deseja Importar para a Grid os Dados da Panilha como especificado:" & vbNewLine

                xPergunta &= vbNewLine & "Origem: " & xFileExcel
                xPergunta &= vbNewLine & "Dados na Aba: [Plan1$]"
                xPergunta &= vbNewLine & "Excel Versão: 2007"
                xPergunta &= vbNewLine & vbNewLine & "Continua?"

                If MsgBox(xPergunta, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                    Exit Sub
                End If

                ' RetornaProviderExcel turns the file path into the OleDb connection string. The
                ' query always reads the sheet named Plan1, whatever the file contains.
                Dim strDB As String = Funcoes.RetornaProviderExcel(xFileExcel)
                Dim daExcel As New System.Data.OleDb.OleDbDataAdapter("SELECT plan.* FROM [Plan1$] as plan", strDB)
                Dim ds As New DataTable
                Try
                    ' Fill opens and closes the Excel connection itself. A read error is only
                    ' reported, which leaves the grid without columns.
                    daExcel.Fill(ds)
                    DataGridView1.DataSource = ds
                    DataGridView1.DataSource = ds.DefaultView
                Catch ex As Exception
                    MsgBox("Erro Na Leitura do XLS: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                End Try

            End If
        ElseIf OrigemTela = "ATIVAR / DESATIVAR POR LOTE" Then

            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.Columns.Clear()
            ' Same import as the DELETAR branch, but ProcessarDesativacaoLote later looks up a
            ' column named Produto, so the sheet needs that header.
            Dim dlg As New OpenFileDialog
            dlg.Filter = "Planilha Excel|*.xls;*.xlsx"
            Dim xFileExcel = ""

            If dlg.ShowDialog = DialogResult.OK Then
                xFileExcel = dlg.FileName()

                Dim xPergunta = "Deseja Importar para a Grid os Dados da Panilha como especificado:" & vbNewLine

                xPergunta &= vbNewLine & "Origem: " & xFileExcel
                xPergunta &= vbNewLine & "Dados na Aba: [Plan1$]"
                xPergunta &= vbNewLine & "Excel Versão: 2007"
                xPergunta &= vbNewLine & vbNewLine & "Continua?"

                If MsgBox(xPergunta, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                    Exit Sub
                End If

                Dim strDB As String = Funcoes.RetornaProviderExcel(xFileExcel)
                Dim daExcel As New System.Data.OleDb.OleDbDataAdapter("SELECT plan.* FROM [Plan1$] as plan", strDB)
                Dim ds As New DataTable
                Try
                    daExcel.Fill(ds)
                    DataGridView1.DataSource = ds
                    DataGridView1.DataSource = ds.DefaultView
                Catch ex As Exception
                    MsgBox("Erro Na Leitura do XLS: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                End Try

            End If
        End If

        ' Formatting runs only when a search or import produced columns. It also turns off the
        ' new-row line, which keeps Rows.Count equal to real data rows.
        If DataGridView1.Columns.Count <> 0 Then
            Call FormataDataGridView()
        End If

    End Sub

    Private Sub btnAcaoEmLote_Click(sender As Object, e As EventArgs) Handles btnAcaoEmLote.Click
        If btnAcaoEmLote.Text = "DESATIVAR" Then
            'Processar Desativação
            Call Me.ProcessarDesativacao()
        ElseIf btnAcaoEmLote.Text = "DELETAR PRODUTOS NA GRID" Then
            Call Me.ProcessarDeletarProdutosGrid()
        ElseIf btnAcaoEmLote.Text = "ATIVAR / DESATIVAR POR LOTE" Then
            Call Me.ProcessarDesativacaoLote()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the products whose codes are in the first grid column. The whole batch is refused if
    ''' any of those codes is flagged as already used in a SPED.
    ''' </summary>
    Private Sub ProcessarDeletarProdutosGrid()

        If DataGridView1.Rows.Count = 0 Then
            MsgBox("Nenhum Produto Selecionado para ser Excluído!", MsgBoxStyle.Information, "MENSAGEM")
        Else
            If MsgBox("Operação IRREVERSÍVEL! Confirma os Produtos Acima que Existirem no Cadastro de Produtos MESMO POSSUINDO ESCRITURAÇÃO?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim xListaProdutos = ""

            ' Builds a comma-separated list from the first column, skipping blank cells, with each
            ' code passed through Funcoes.aspas. The trailing comma is removed further down.
            For i = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(i).Cells(0).Value.ToString.Trim.Length <> 0 Then
                    xListaProdutos += Funcoes.aspas(DataGridView1.Rows(i).Cells(0).Value.ToString.Trim) & ","
                End If
            Next

            ' Only blank codes produce an empty list here, because Rows.Count was already checked
            ' to be non-zero.
            If xListaProdutos.Trim.Length = 0 Then
                MsgBox("Nenhum Produto Foi Selecionado na 1a. Coluna", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

            Dim SQL As String = ""

            Dim xDB As New OleDb.OleDbConnection
            Dim xCmd As New OleDb.OleDbCommand
            Dim xRS As OleDb.OleDbDataReader
            Dim xPesquisaProduto As String = ""
            Dim xListaProdutosNaoDeletados As String = ""

            Try
                'Verificar se o produto já foi utilizado em SPED ! (já foi gerado SPED nele em alguma competência)
                xDB.ConnectionString = MySettingsConnectionStringCENTRALIZADOR
                xCmd.Connection = xDB
                If xDB.State = ConnectionState.Closed Then
                    xDB.Open()
                End If
                ' Every grid row is checked against the CENTRALIZADOR Produtos table before
                ' anything is deleted, so one flagged code blocks the whole batch.
                For i = 0 To DataGridView1.RowCount - 1
                    xPesquisaProduto = DataGridView1.Rows(i).Cells(0).Value.ToString.Trim

                    ' OleDb binds the ? placeholder by position, so the "@Produto" name given
                    ' below has no effect on matching.
                    SQL = " SELECT flagJaUsadoSPED FROM Produtos WHERE Produto = ?"

                    xCmd.CommandText = SQL
                    xCmd.Parameters.Clear()
                    xCmd.Parameters.AddWithValue("@Produto", xPesquisaProduto)
                    xRS = xCmd.ExecuteReader
                    If xRS.Read Then
                        ' Only a trimmed value of exactly "S" counts as used; a missing row, a
                        ' null or any other value lets the product through.
                        If xRS("flagJaUsadoSPED").ToString.Length > 0 Then
                            If xRS("flagJaUsadoSPED").ToString.Trim = "S" Then
                                xListaProdutosNaoDeletados &= xPesquisaProduto & ","
                            End If
                        End If
                    End If
                    ' The reader is closed on each pass because the shared command cannot open a
                    ' new reader while the previous one is still open.
                    xRS.Close()
                Next

                'Existem Produtos Que Já Foram Utilizados no SPED?
                If xListaProdutosNaoDeletados.Trim.Length > 0 Then
                    ' Drops the trailing comma. For example "P1,P2," has trimmed length 6, so
                    ' Mid(...,1,5) gives "P1,P2".
                    xListaProdutosNaoDeletados = Mid(xListaProdutosNaoDeletados, 1, xListaProdutosNaoDeletados.Trim.Length - 1)
                    MsgBox("Produto(s) já utilizado(s) em escriturações anteriores. Favor corrijir o(s) mesmo(s) no cadastro : " & xListaProdutosNaoDeletados, MsgBoxStyle.Critical, "MENSAGEM DE ERRO.")
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("Erro: " & ex.Message, MsgBoxStyle.Exclamation, "ERRO")
                ' Finally still runs after this Exit Sub and after the one above, so the
                ' connection is closed on every path.
                Exit Sub
            Finally
                If xDB.State = ConnectionState.Open Then
                    xDB.Close()
                End If
            End Try

            ' Same trailing-comma trim, applied to the list that goes to the clean-up routine.
            xListaProdutos = Mid(xListaProdutos, 1, xListaProdutos.Trim.Length - 1)

            Dim xProdutos As Produtos
            Try
                xProdutos = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, MySettingsConnectionStringSPED)

                ' The labels are passed in so the routine can write its counts into them. The
                ' summary below reads those texts back.
                xProdutos.LimpezaGeralCadastroProdutos(lblProdutos, _
                        lblProdutosFederal, _
                        lblProdutosSefaz, _
                        lblProdutosCB, _
                        lblProdutos_NCM, _
                        lblProdutoEmitente, _
                        MySettingsUsuarioLogin, _
                        CaixaEntrada, _
                        WSProducaoPRD, _
                        TextoMotivo, _
                        xListaProdutos)

                Dim xMsg = "Processamento Concluído:" & vbNewLine
                xMsg &= vbNewLine & "Cadastro de Produtos: " & lblProdutos.Text & " registros."
                xMsg &= vbNewLine & "Impostos Federais: " & lblProdutosFederal.Text & " registros."
                xMsg &= vbNewLine & "Impostos Sefaz: " & lblProdutosSefaz.Text & " registros."
                xMsg &= vbNewLine & "CB(EAN) Relacionados: " & lblProdutosCB.Text & " registros."
                xMsg &= vbNewLine & "NCMs Antigos: " & lblProdutos_NCM.Text & " registros."
                xMsg &= vbNewLine & "Relacionamentos Produto dos Emitente: " & lblProdutoEmitente.Text & " registros."

                MsgBox(xMsg, MsgBoxStyle.Exclamation, "MENSAGEM")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Activates or deactivates every grid row, not only the selected ones. The radio buttons
    ''' choose the mode.
    ''' </summary>
    Private Sub ProcessarDesativacaoLote()

        If DataGridView1.Rows.Count = 0 Then
            MsgBox("Nenhum Produto Na Grid para ser Desativado!", MsgBoxStyle.Information, "MENSAGEM")
        Else
            If btnAtivar.Checked = True Then
                If MsgBox("Deseja Realmente Ativar os Produtos Selecionados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                    Exit Sub
                End If
            Else
                If MsgBox("Deseja Realmente Desativar os Produtos Selecionados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' xTexto is the mode word handed to DesativarProdutosemLote, either "Ativar" or
            ' "Desativar".
            Dim xTexto = ""

            If btnAtivar.Checked = True Then
                xTexto = "Ativar"
            Else
                xTexto = "Desativar"
            End If

            Dim Produtos As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, MySettingsConnectionStringSPED)
            Try
                For i = 0 To DataGridView1.Rows.Count - 1
                    ' Scrolling the current row into view and pumping messages keeps the grid
                    ' repainting during the long loop. It also lets the UI handle input mid-loop.
                    Me.DataGridView1.FirstDisplayedScrollingRowIndex = i
                    Application.DoEvents()
                    ' The first False stops the loop; rows before it have already been sent to
                    ' DesativarProdutosemLote.
                    If Produtos.DesativarProdutosemLote(DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim, MySettingsUsuarioLogin, xTexto) = False Then
                        MsgBox("Processo Não Foi Concluído!", MsgBoxStyle.Information, "MENSAGEM DE ERRO")
                        Exit Sub
                    End If
                Next
                MsgBox("Produto(s) Ativados e/ou Desativado(s) com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
                ' Unbinding clears the grid after success, so a second click reports an empty grid
                ' instead of repeating the batch.
                DataGridView1.DataSource = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Deactivates only the rows the user selected from the DESATIVAR search. This relies on the
    ''' Produto and Descricao columns of that result.
    ''' </summary>
    Private Sub ProcessarDesativacao()
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Nenhum Produto Selecionado para ser Desativado!", MsgBoxStyle.Information, "MENSAGEM")
        Else
            If MsgBox("Deseja Realmente desativar os produtos Selecionados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim Produtos As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, MySettingsConnectionStringSPED)
            Try
                For i = 0 To DataGridView1.SelectedRows.Count - 1
                    Me.DataGridView1.FirstDisplayedScrollingRowIndex = i
                    Application.DoEvents()
                    ' A False result ends the loop without the success message; selected rows
                    ' processed before it are not rolled back here.
                    If Produtos.DesativarProdutosSemMovimento(DataGridView1.SelectedRows(i).Cells("Produto").Value.ToString.Trim, DataGridView1.SelectedRows(i).Cells("Descricao").Value.ToString.Trim, MySettingsUsuarioLogin) = False Then
                        Exit Sub
                    End If
                Next
                MsgBox("Produto(s) desativado(s) com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
                DataGridView1.DataSource = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Shared display setup for every grid source, run only after columns exist.
    ''' </summary>
    Private Sub FormataDataGridView()

        ' Null cells display as empty text instead of the default null rendering.
        DataGridView1.DefaultCellStyle.NullValue = ""
        For i = 0 To DataGridView1.ColumnCount - 1
            If i = DataGridView1.ColumnCount - 1 Then
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        ' With the new-row line off, Rows.Count matches real data rows, which the empty-grid
        ' checks and loops depend on.
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = True
        DataGridView1.AllowUserToResizeRows = False

        'Deixar linhas alternando cor
        Dim xDefaultCellStyle As New DataGridViewCellStyle
        xDefaultCellStyle.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.AlternatingRowsDefaultCellStyle = xDefaultCellStyle
        ' Multi-row selection combined with FullRowSelect is what fills SelectedRows for
        ' ProcessarDesativacao.
        DataGridView1.MultiSelect = True

        ' The grid is read-only, so grid edits cannot change the codes sent to the Processar
        ' routines.
        DataGridView1.ReadOnly = True

        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        DataGridView1.RowHeadersVisible = False


    End Sub

    ''' <summary>
    ''' Runs only in LIMPAR mode, where grpLimpeza holds this button and the counter labels.
    ''' </summary>
    Private Sub btnLimpar_Click(sender As Object, e As EventArgs) Handles btnLimpar.Click
        If MsgBox("Operação Irreversível! Confirma a Exclusão Integral das Tabelas do Cadastro de Produtos ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Try
            Dim xProdutos As Produtos

            xProdutos = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, MySettingsConnectionStringSPED)

            ' Same clean-up call as in ProcessarDeletarProdutosGrid, but the final argument is
            ' empty instead of a product list. Unlike there, no per-product SPED check runs first.
            xProdutos.LimpezaGeralCadastroProdutos(lblProdutos, _
                        lblProdutosFederal, _
                        lblProdutosSefaz, _
                        lblProdutosCB, _
                        lblProdutos_NCM, _
                        lblProdutoEmitente, _
                        MySettingsUsuarioLogin, _
                        CaixaEntrada, _
                        WSProducaoPRD, _
                        TextoMotivo, _
                        "")

            ' Here the counts stay in the grpLimpeza labels rather than being repeated in the
            ' message.
            MsgBox("Processamento Concluído!", MsgBoxStyle.Exclamation, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try


    End Sub


End Class

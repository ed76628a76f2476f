' Shows a product search window over the Produtos table reached through ConnectionStringSPED, and
' lets the caller read back the chosen product code and description. The caller fills the public
' fields (filters, settings, connection strings) before showing the form, and Load runs the same
' query as the search button. Entering a grid row stores the selection, and the exit buttons
' decide whether it survives the close. Two further actions use the Atalho* supplier values: one
' opens a prefilled frmProduto register after loading the entry box record through CaixaEntrada,
' and the other writes the supplier's 8-digit NCM into the selected product.
Imports System.Data.OleDb
Public Class frmPRD
    ''' <summary>
    ''' Entry box identification: it is appended to the frmProduto caption and passed on as its
    ''' CaixaEntrada, which is also the key CaixaEntrada.SelectRegistro looks up.
    ''' </summary>
    Public Identificacao As String = ""
    ''' <summary>
    ''' Compared only against "S" here. It is passed to frmProduto as its PRD and gates
    ''' btnAlteraNCMCadProduto.
    ''' </summary>
    Public MySettingsPRD As String = ""
    Public MySettingsDigitarProdutoRelacionado As String = ""
    Public MySettingsPermCadastroProdutos As String = ""
    '-------------------------------------------------------------------------------------------------------------------------------------------
    'Variaveis de Controle da Rotina de Sincronizacao Produtos/Fornecedores/eXcecaoProduto - PRD
    Public PRD As String = "N"
    ''' <summary>
    ''' INTE, INV, TSPED and WSProducaoPRD are never read in this form; they are only copied
    ''' unchanged into frmProduto before it is shown.
    ''' </summary>
    Public INTE As String = "N"
    Public INV As String = "N"
    Public TSPED As String = "N"
    Public WSProducaoPRD As String = "N"
    '-------------------------------------------------------------------------------------------------------------------------------------------
    'FILTROS DE PRODUTO VIA WEBSERVICE DE PRODUCAO
    Public FiltroEAN As String = ""
    ''' <summary>
    ''' FiltroEAN and FiltroEANTrib are both compared with the CB column. FiltroEAN wins when both
    ''' are set, because the checks in btnProcurar_Click are an ElseIf chain.
    ''' </summary>
    Public FiltroEANTrib As String = ""
    ''' <summary>
    ''' Expected as 8 characters: positions 1-4 go to capitulo and 5-8 to item. For example,
    ''' "12345678" filters capitulo = "1234" and item = "5678".
    ''' </summary>
    Public FiltroNCM As String = ""
    ''' <summary>
    ''' Copied into txtProcurar on load, so it acts as the initial LIKE filter on Descricao.
    ''' </summary>
    Public FiltroDesc As String = ""
    '-------------------------------------------------------------------------------------------------------------------------------------------
    'Variavel de Controle do Atalho Para Cadastro de Produtos
    Public AtalhoNCMFabricante As String = ""
    ''' <summary>
    ''' These supplier values are forwarded to frmProduto only when non-blank (NCM only when exactly
    ''' 8 characters after trimming). The EAN can be blanked out by the DUN-14 prompt first.
    ''' </summary>
    Public AtalhoEANFabricante As String = ""
    Public AtalhoDescricaoFabricante As String = ""
    Public AtalhoUnidadeFabricante As String = ""

    ''' <summary>
    ''' When non-blank, this gives an exact match on Produto and takes priority over every other
    ''' Filtro* value in the non-button search path.
    ''' </summary>
    Public AtalhoPLUdaGrid As String = "" 'ESSA TELA SERVE PARA DUAS COISAS, PESQUISAR PRODUTOS E TAMBEM ALTERAR CODIGO, CODIGO EM APOSTA SERA VIA TELA DESSA AQUI...

    Public MySettingsIDCentralizador As String = ""
    Public NomeCentralizador As String = ""
    Public NomeCaixaEntrada As String = ""
    Public IndAtiv As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public MySettingsPermSincronizacaoCad As String = ""

    ''' <summary>
    ''' Set by row entry in the grid and reset to "" on load and by btnSair. An empty value after
    ''' the form closes therefore means nothing was kept.
    ''' </summary>
    Public SelecionadoCodigoProduto As String
    Public SelecionadoDescricao As String
    ''' <summary>
    ''' Used for both the search query and the NCM update, and also handed to frmProduto.
    ''' </summary>
    Public ConnectionStringSPED As String = ""
    Public NomeDatabaseSPED As String = ""
    ''' <summary>
    ''' Passed to frmProduto as its MYGASGER connection string and used, together with the
    ''' centralizer string, to build CaixaEntrada.
    ''' </summary>
    Public ConnectionStringDB2 As String = ""
    Public ConnectionStringDBCentralizador As String = ""
    Public MySettingsValidaNCM As String = ""
    Public MySettingsPerfilUsuario As String = ""
    Public EstaServidorHistorico As String = ""
    Public MySettingsClassificarSolicitacao As String = ""
    Public MySettingsAtenderSolicitacao As String = ""
    Public MySettingsCriarProdutosCAT As String = ""

    ''' <summary>
    ''' Only its aspas function is used here, to turn values into the literals concatenated into the
    ''' SQL text.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Order matters: the selection is cleared and txtProcurar is filled before the search runs, so
    ''' the first query already uses FiltroDesc and any stale selection is gone.
    ''' </summary>
    Private Sub frmPRD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------------------------------------------------------------------------
        'BOTAO RETORNO - RESULTADO DA PESQUISA
        If Not MySettingsDigitarProdutoRelacionado = "S" Then
            ' Hidden when the caller does not expect a related product back. In that mode
            ' btnRetornar would discard the selection anyway.
            btnRetornar.Visible = False
        End If
        '-------------------------------------------------------------------------------------------------------------------------------
        SelecionadoCodigoProduto = ""
        SelecionadoDescricao = ""

        txtProcurar.Text = FiltroDesc
        ' An empty MySettingsPRD falls back to PRD. btnAlteraNCMCadProduto refuses to work unless
        ' the resulting value is "S", and the product register opened here gets it as its PRD.
        If MySettingsPRD = "" Then
            MySettingsPRD = PRD
        End If

        ' The sender passed on is the form, not the button, so the name check in btnProcurar_Click
        ' fails and the Atalho/Filtro chain is applied on this first search.
        Call btnProcurar_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Always clears the selection before closing, so leaving through this button returns no
    ''' product to the caller.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        SelecionadoCodigoProduto = ""
        SelecionadoDescricao = ""
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' With MySettingsDigitarProdutoRelacionado = "S", the last row entered stays in
    ''' SelecionadoCodigoProduto/SelecionadoDescricao for the caller to read. Otherwise it is wiped
    ''' like btnSair does.
    ''' </summary>
    Private Sub btnRetornar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetornar.Click
        '-------------------------------------------------------------------------------------------------------------------------------------
        If Not MySettingsDigitarProdutoRelacionado = "S" Then
            SelecionadoCodigoProduto = ""
            SelecionadoDescricao = ""
        End If
        '-------------------------------------------------------------------------------------------------------------------------------------
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Handles both RowEnter and CellContentClick, so moving through the rows with the keyboard
    ''' also updates the selection, not only clicking.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick, DataGridView1.RowEnter
        ' RowIndex is negative for header cells, which carry no product and are ignored.
        If e.RowIndex < 0 Then
            'Tela de Alerta que nao se trata do usuario selecionando a linha
        ElseIf DataGridView1.Rows(e.RowIndex).Cells("Produto").Value Is Nothing Then
            ' A row whose Produto cell holds Nothing leaves the previous selection unchanged.
            Exit Sub
        Else
            '-----------------------------------------------------------------
            SelecionadoCodigoProduto = DataGridView1.Rows(e.RowIndex).Cells("Produto").Value.ToString.Trim()
            SelecionadoDescricao = DataGridView1.Rows(e.RowIndex).Cells("Descricao").Value.ToString.Trim()
            '-----------------------------------------------------------------
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the query and the grid from scratch on every call, using a new connection that is
    ''' closed in Finally whatever the outcome.
    ''' </summary>
    Private Sub btnProcurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcurar.Click
        Dim OleDbConn As New Data.OleDb.OleDbConnection
        Dim OleDbComm As New Data.OleDb.OleDbCommand
        Dim SQLDataSet As New DataSet
        Dim OleDataAdapter As New Data.OleDb.OleDbDataAdapter

        OleDbConn.ConnectionString = ConnectionStringSPED
        OleDbComm.Connection = OleDbConn

        Try
            ' Columns are cleared so the rebinding below regenerates them from the new DataSet.
            ' The formatting that follows looks them up by the names produced by the SELECT
            ' aliases.
            DataGridView1.Columns.Clear()

            If OleDbConn.State = ConnectionState.Closed Then OleDbConn.Open()

            ' NCM is built in SQL by concatenating capitulo and item. The "alias = expression"
            ' form and isnull used below need a provider that accepts that SQL Server-style
            ' dialect.
            Dim CriaSQLSelect As String = "select Produto, CB, Apelido, NCM = (capitulo + item), Descricao from Produtos "
            Dim CriaSQLWhere As String = ""
            ' Stays True for the NCM filter, so NCM and description can combine, and turns False
            ' for the PLU and barcode filters, which ignore the typed description.
            Dim FiltraDescricao As Boolean = True

            If sender.name = "btnProcurar" Then
                'MUDANCA: 23/11/2012=> Hoje o Botao de Alterar/Pesquisar/codigo PLU vem da Grid apos duplo click na celula
            ElseIf Not AtalhoPLUdaGrid.Trim().Length = 0 Then
                ' Example: with AtalhoPLUdaGrid = "123", the clause becomes where Produto = plus
                ' the aspas form of "123", and the description box is ignored.
                CriaSQLWhere = " where Produto = " & Funcoes.aspas(AtalhoPLUdaGrid)
                FiltraDescricao = False
            ElseIf Not FiltroEAN.Trim().Length = 0 Then
                CriaSQLWhere = " where CB = " & Funcoes.aspas(FiltroEAN)
                FiltraDescricao = False
            ElseIf Not FiltroEANTrib.Trim().Length = 0 Then
                CriaSQLWhere = " where CB = " & Funcoes.aspas(FiltroEANTrib)
                FiltraDescricao = False
            ElseIf Not FiltroNCM.Trim().Length = 0 Then
                ' Mid is 1-based, so these take characters 1-4 and 5-8. A shorter FiltroNCM yields
                ' shorter or empty pieces rather than an error.
                CriaSQLWhere = " where capitulo = " & Funcoes.aspas(Mid(FiltroNCM, 1, 4))
                CriaSQLWhere = CriaSQLWhere & " and item = " & Funcoes.aspas(Mid(FiltroNCM, 5, 4))

            End If

            'SE POR UM ACASO FOREM ENVIADOS FILTROS VIA GRID - CONTINUA O CODIGO ORIGINAL IF
            'So pode usar 1 filtro por vez, sendo que a descricao e a prioridade visual (Desde que agora com a possibilidade de filtro por NCM, sem descricao, o codigo sera utilizado tanto para pesquisa quanto para alteracao
            If FiltraDescricao AndAlso Not txtProcurar.Text.Trim().Length = 0 Then
                If CriaSQLWhere.Trim().Length = 0 Then
                    CriaSQLWhere = " where Descricao like ?"
                Else
                    CriaSQLWhere = CriaSQLWhere & " and Descricao like ?"
                End If
                ' OLE DB binds ? markers by position, so the "@Descricao" name does not matter.
                ' This is the only parameter, which keeps the positions aligned.
                OleDbComm.Parameters.AddWithValue("@Descricao", "%" & txtProcurar.Text & "%")
            End If

            'Monta clausula SElECT
            'Adiciona FILTROS DE EXCEÇÃO 
            If CriaSQLWhere.Trim().Length = 0 Then
                CriaSQLWhere = " where isnull(Desativado,'N') = 'N'"
            Else
                CriaSQLWhere = CriaSQLWhere & " and isnull(Desativado,'N') = 'N'"
            End If
            OleDbComm.CommandText = CriaSQLSelect & CriaSQLWhere
            OleDataAdapter.SelectCommand = OleDbComm
            ' The table name "Tabela" must match the DataMember set next, or the grid binds to
            ' nothing.
            OleDataAdapter.Fill(SQLDataSet, "Tabela")
            DataGridView1.DataSource = SQLDataSet
            DataGridView1.DataMember = "Tabela"

            ' These lookups throw if an aliased column is missing from the SELECT. The error is
            ' then reported by the Catch blocks below.
            DataGridView1.Columns("Produto").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns("Produto").Width = 100
            DataGridView1.Columns("Produto").DefaultCellStyle.Format = ""
            DataGridView1.Columns("Produto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridView1.Columns("Produto").ReadOnly = True

            DataGridView1.Columns("CB").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns("CB").Width = 100
            DataGridView1.Columns("CB").DefaultCellStyle.Format = ""
            DataGridView1.Columns("CB").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridView1.Columns("CB").ReadOnly = True


            DataGridView1.Columns("Apelido").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns("Apelido").Width = 150
            DataGridView1.Columns("Apelido").DefaultCellStyle.Format = ""
            DataGridView1.Columns("Apelido").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridView1.Columns("Apelido").ReadOnly = True

            ' Descricao is not marked read-only here. The grid-wide ReadOnly set further down
            ' still prevents editing it.
            DataGridView1.Columns("Descricao").HeaderText = "Descrição"
            DataGridView1.Columns("Descricao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns("Descricao").Width = 270
            DataGridView1.Columns("Descricao").DefaultCellStyle.Format = ""
            DataGridView1.Columns("Descricao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            DataGridView1.Columns("NCM").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns("NCM").Width = 85
            DataGridView1.Columns("NCM").DefaultCellStyle.Format = ""
            DataGridView1.Columns("NCM").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridView1.Columns("NCM").ReadOnly = True


            DataGridView1.DefaultCellStyle.NullValue = ""

            ' DisplayedCells sizes every column from the cells currently on screen, so the widths
            ' end up following the content.
            For i As Integer = 0 To DataGridView1.ColumnCount - 1
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Next

            DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            DataGridView1.AllowUserToAddRows = False
            DataGridView1.AllowUserToDeleteRows = False
            DataGridView1.AllowUserToResizeColumns = False
            DataGridView1.AllowUserToResizeRows = False
            '-----------------------------------------------------------------------------------------
            Dim DataGridViewCellStyle1 As New DataGridViewCellStyle
            ' Light blue background for every other row.
            DataGridViewCellStyle1.BackColor = Color.FromArgb(&HD8, &HE4, &HF8)
            DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
            '-----------------------------------------------------------------------------------------
            DataGridView1.MultiSelect = False
            DataGridView1.ReadOnly = True
            DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            '-----------------------------------------------------------------------------------------
            DataGridView1.RowHeadersVisible = False
            '-----------------------------------------------------------------------------------------
        Catch ex As OleDbException
            ' After a failure the grid stays empty, because its columns were already cleared at
            ' the start.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' Runs on success and on both error paths, so the connection never stays open between
            ' searches.
            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()
        End Try

    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------
    'ATALHOS PARA CADASTRO/ALTERACAO DE PRODUTO
    '------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnAtalhoCadastroProduto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtalhoCadastroProduto.Click
        '---------------------------------------------------------------------------------------
        'VALIDACOES E INFORMACOES CERTIFICACAO
        '---------------------------------------------------------------------------------------
        If AtalhoEANFabricante.Trim.Length = 14 Then
            Dim Certificacao As String = "ATENÇÃO (IMPORTANTE):" & vbCrLf
            Certificacao = Certificacao & vbCrLf & "O código EAN informado pelo seu fornecedor é um código DUN-14, com 14 dígitos, utilizado normalmente para Caixas Master/Paletes, na Logística e Distribuição." & vbCrLf
            Certificacao = Certificacao & vbCrLf & "Esse código NÃO É O EAN-13 que está impresso em seu produto, e que deve ser utilizado no VAREJO." & vbCrLf
            Certificacao = Certificacao & vbCrLf & "Deseja utilizar (De forma Não Convencional) esse número como Código de Barras deste Produto?"
            If MsgBox(Certificacao, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then
                AtalhoEANFabricante = ""
            End If
        End If
        '---------------------------------------------------------------------------------------
        'ROTINA DE AUTO CADASTRO - VIA NCM, EAN e Descricao.
        Dim frmProduto As New frmProduto
        ' frmProduto receives its settings only through these public fields, so they must be set
        ' before ShowDialog.
        frmProduto.MySettingsDigitarProdutoRelacionado = MySettingsDigitarProdutoRelacionado
        frmProduto.MySettingsPermSincronizacaoCad = MySettingsPermSincronizacaoCad
        frmProduto.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        frmProduto.MySettingsIDCentralizador = MySettingsIDCentralizador
        frmProduto.MySettingsNomeCentralizador = NomeCentralizador
        frmProduto.MySettingsConnectionStringMYGASGER = ConnectionStringDB2
        frmProduto.MySettingsConnectionStringCENTRALIZADOR = ConnectionStringDBCentralizador
        frmProduto.MySettingsPermCadastroProdutos = MySettingsPermCadastroProdutos
        frmProduto.MySettingsValidaNCM = MySettingsValidaNCM
        frmProduto.MySettingsClassificarSolicitacao = MySettingsClassificarSolicitacao
        frmProduto.MySettingsAtenderSolicitacao = MySettingsAtenderSolicitacao
        frmProduto.MySettingsCriarProdutosCAT = MySettingsCriarProdutosCAT
        '---------------------------------------
        '---------------------------------------
        frmProduto.Text = frmProduto.Text & " -    (" & Identificacao & ")"
        frmProduto.CaixaEntrada = Identificacao
        frmProduto.ConnectionStringSPED = ConnectionStringSPED
        frmProduto.NomeDatabaseSPED = NomeDatabaseSPED
        ' Uses MySettingsPRD after the Load fallback, not the raw PRD field.
        frmProduto.PRD = MySettingsPRD
        frmProduto.INTE = INTE
        frmProduto.INV = INV
        frmProduto.TSPED = TSPED
        frmProduto.WSProducaoPRD = WSProducaoPRD
        frmProduto.MySettingsPerfilUsuario = MySettingsPerfilUsuario
        frmProduto.EstaServidorHistorico = EstaServidorHistorico
        Dim ClassCaixaEntrada As CaixaEntrada
        '-------------------------------------------------------------
        ClassCaixaEntrada = New CaixaEntrada(ConnectionStringDB2, ConnectionStringDBCentralizador)
        ClassCaixaEntrada.Identificacao = frmProduto.CaixaEntrada
        '-------------------------------------------------------------
        If Not ClassCaixaEntrada.SelectRegistro() Then
            Exit Sub
        Else
            ' The UF comes from the record just loaded, so it is only available after
            ' SelectRegistro succeeds.
            frmProduto.CaixaEntradaUF = ClassCaixaEntrada.UF
            frmProduto.IndAtiv = IndAtiv
            frmProduto.NomeCaixaEntrada = NomeCaixaEntrada
            frmProduto.TelaOrigemNaoMenu = "C"
            '-------------------------------------------------------------------------------------------------------
            Dim CriaSQLSelectLeve As String = ""
            Dim CriaSQLSelect As String = ""
            Dim CriaSQLSelectWhere As String = ""
            Dim CriaSQLSelectOrderBy As String = ""
            '-------------------------------------------------------------------------------------------------------     
            'Utilizar essa area para carregamento dos atalho quando existirem, alimentando com as informacoes atual a String
            If AtalhoNCMFabricante.Trim.Length = 8 Then
                frmProduto.AtalhoNCMFabricante = AtalhoNCMFabricante
            End If
            '------------------------------------------------------------------------------------------------------
            'VIA E-MAIL => CARREGA EAN e DESCRICAO
            If Not AtalhoEANFabricante.Trim().Length = 0 Then
                frmProduto.AtalhoEANFabricante = AtalhoEANFabricante
            End If
            '-----------------------------------------------------------------------------------------------------
            If Not AtalhoDescricaoFabricante.Trim().Length = 0 Then
                ' Pipe, CR and LF characters are removed. For example, "Arroz|5kg" followed by a
                ' line break becomes "Arroz5kg".
                frmProduto.AtalhoDescricaoFabricante = AtalhoDescricaoFabricante.Replace("|", "").Replace(vbCr, "").Replace(vbLf, "")
            End If
            '-----------------------------------------------------------------------------------------------------
            'VIA WEBSERVICE PRODUCAO => CARREGA EAN, DESCRICAO, UNIDADE de MEDIDA
            If Not AtalhoUnidadeFabricante.Trim().Length = 0 Then
                frmProduto.AtalhoUnidadeFabricante = AtalhoUnidadeFabricante
            End If
            '-----------------------------------------------------------------------------------------------------
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            frmProduto.ShowDialog()
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Checks run in order: the "S" setting, then a valid NCM, then a selected row, then user
    ''' confirmation. Any failure stops before the database is touched.
    ''' </summary>
    Private Sub btnAlteraNCMCadProduto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlteraNCMCadProduto.Click
        '--------------------------------------------------------------------------------------------------------------------------------------------------
        '#1 - VALIDAR SE POSSUI PERMISSAO
        '--------------------------------------------------------------------------------------------------------------------------------------------------
        If Not MySettingsPRD = "S" Then
            MsgBox("Esta Caixa de Entrada Não Possui Permissão/Contrato para Executar Operações ou Funcionalidades com Cadastro/Cesta de Produtos!", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If
        '--------------------------------------------------------------------------------------------------------------------------------------------------
        '#20 - VALIDA SE EXISTE PRODUTO SELECIONADO ANTES DE EXECUTAR NCM
        '--------------------------------------------------------------------------------------------------------------------------------------------------
        If Not AtalhoNCMFabricante.Trim.Length = 8 Then
            MsgBox("Não Existe NCM Válido (8 Dígitos) do Fornecedor Para Aplicar ao Produto!", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If
        ' MultiSelect is off, so at most one row is selected, and the code is read from
        ' CurrentRow.
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Selecione um Produto Para Aplicar o NCM!", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If
        '--------------------------------------------------------------------------------------------------------------------------------------------------
        '#2 - EXIBE TELA DE CONFIRMACAO DE OPCAO
        '--------------------------------------------------------------------------------------------------------------------------------------------------
        Dim CodigoProduto As String = DataGridView1.CurrentRow.Cells("Produto").Value.ToString.Trim
        If MsgBox("Deseja Aplicar o NCM: " & AtalhoNCMFabricante & " Ao Codigo de Produto: " & CodigoProduto & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            'SE NAO QUISER QUE CONTINUE LIBERA O USUARIO PARA AS OUTRAS ACAES
            Exit Sub
        End If
        '--------------------------------------------------------------------------------------------------------------------------------------------------
        '#3 - CHAMA ROTINA DE SALVAR DADOS DO PRODUTO
        '--------------------------------------------------------------------------------------------------------------------------------------------------

        Dim OleDbConn As New Data.OleDb.OleDbConnection
        Dim OleDbComm As New Data.OleDb.OleDbCommand
        Dim CriaSQLUpdate As String = ""
        OleDbConn.ConnectionString = ConnectionStringSPED
        OleDbComm.Connection = OleDbConn

        Try
            If OleDbConn.State = ConnectionState.Closed Then OleDbConn.Open()
            'NESTE PONTO CONTINUA O PROCESSO DE CHECAGEM DE INFERENCIA EM BASE DE DADOS
            '-------------------------------------------------------------------------
            CriaSQLUpdate = "update Produtos set "
            ' The same split as the search filter: characters 1-4 go to capitulo and 5-8 to item.
            ' For example, "12345678" stores "1234" and "5678".
            CriaSQLUpdate = CriaSQLUpdate & "capitulo = " & Funcoes.aspas(Mid(AtalhoNCMFabricante, 1, 4)) & ","
            CriaSQLUpdate = CriaSQLUpdate & "item = " & Funcoes.aspas(Mid(AtalhoNCMFabricante, 5, 4))
            '------------------------------------------------------------------------------------------------
            CriaSQLUpdate = CriaSQLUpdate & " where cnpjcpfMandatorio = '99999999999999'" 'Informacao de Cadastro
            CriaSQLUpdate = CriaSQLUpdate & " and Produto = " & Funcoes.aspas(CodigoProduto)
            OleDbComm.CommandText = CriaSQLUpdate
            ' The grid is not re-queried afterwards, so its NCM column shows the old value until
            ' the next search.
            OleDbComm.ExecuteNonQuery()
            '-------------------------------------------------------------------------
            MsgBox("NCM Aplicado ao Código de Produto com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            ' Exit Sub inside Catch still runs the Finally block, so the connection is closed on
            ' every path.
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()
        End Try
    End Sub

End Class

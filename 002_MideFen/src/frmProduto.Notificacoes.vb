' Handlers for the product form's extra buttons, and the notification indicator. Most buttons run
' gate checks before acting: a Seguranca permission lookup, the historical-database flag, and the
' ManutencaoProibida flag. Each gate shows a message and leaves on failure. After the gates, a
' button either opens a modal dialog that receives this form's connection strings and context, or
' writes data directly. Two handlers write directly: one rewrites ProdutoEmitente rows for the
' product in txtProduto inside one transaction and then reloads both relation grids, and the other
' files a revision request per grid row. The shared DataSet ProdutosNotificacoesImp links the
' notification timer, ExistemNotificacoes, the notification button and the blink timer. It is
' refilled on each check and cleared after the notification dialog closes.
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs five gates in order before opening the PLU swap dialog: permission, historical
    ''' connection, ManutencaoProibida, TSPED equal to "S", and a non-empty product grid. The first
    ''' gate that fails stops the method.
    ''' </summary>
    Private Sub TrocadePLUDePara_Click(sender As System.Object, e As System.EventArgs) Handles btnTrocaDePLUDePara.Click
        Dim Seguranca As Seguranca

        Try
            ' The check receives sender, so the permission is looked up for this button. If the
            ' lookup throws, the error is shown and access is refused.
            Seguranca = New Seguranca(MySettingsUsuarioLogin)
            If Seguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If ManutencaoProibida = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & _
                   "Esta Funcionalidade esta Desabilitada nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        If TSPED = "S" Then
            MsgBox("Esta Funcionalidade esta Desabilitada nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        If dtgProdutos.RowCount = 0 Then
            MsgBox("Nenhum Produto Filtrado para uso da Funcionalidade!", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        Dim TabelaProdutos As New DataSet
        ' dtgProdutos must be bound to a DataSet that contains a table named "Produtos", or the
        ' line below fails.
        TabelaProdutos = dtgProdutos.DataSource

        Dim TrocaDePLU As New TORROREXExcelToDB
        ' Copy gives the dialog its own table, so edits made there do not reach the data bound to
        ' dtgProdutos.
        TrocaDePLU.TabelaProdutos = TabelaProdutos.Tables("Produtos").Copy
        TrocaDePLU.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        TrocaDePLU.ConnectionStringSPED = ConnectionStringSPED
        TrocaDePLU.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        TrocaDePLU.Text = "Troca de PLU - (" & Me.CaixaEntrada & ")"
        TrocaDePLU.CaixaEntrada = Me.CaixaEntrada
        TrocaDePLU.IndAtiv = Me.IndAtiv
        ' Tells the shared dialog which button opened it.
        TrocaDePLU.BotaoOrigem = "btnTrocaDePLUDePara"
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before ShowDialog blocks this form.
        Application.DoEvents()
        TrocaDePLU.ShowDialog()
    End Sub

    ''' <summary>
    ''' When the entered column is LinkWeb, the cell value is handed to Process.Start, which opens
    ''' it with the shell's default handler, for example a browser for a URL.
    ''' </summary>
    Private Sub DataGridView3_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.RowEnter
        If DataGridView3.Columns(e.ColumnIndex).Name = "LinkWeb" Then
            Dim Celula As DataGridViewCell

            Celula = DataGridView3.Rows(e.RowIndex).Cells("LinkWeb")
            Process.Start(Celula.Value)
        End If
    End Sub


    ''' <summary>
    ''' Relinks every row of DataGridView1 to the product in txtProduto with one Uso Item code,
    ''' after the historical, maintenance and permission gates.
    ''' </summary>
    Private Sub mnuEntrarDados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEntrarDados.Click
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If ManutencaoProibida = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        ' Only the exact value "S" allows this. Any other value, including an empty one, refuses.
        If MySettingsDigitarProdutoRelacionado <> "S" Then
            MsgBox("Voce Não Tem Permissão Para Esta Funcionalidade", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim UsoItem As String = ""
        UsoItem = InputBox("Digite a Aplicação Uso Item a Ser Utilizado: ")
        ' The code must be a single digit from 1 to 7. "3" passes; "3.5" has Val 3.5, which is in
        ' range, but fails the Like pattern; "12" fails both tests. A cancelled InputBox returns
        ' "", whose Val is 0, so it is rejected.
        If Val(UsoItem) <= 0 Or Val(UsoItem) > 7 Or Not (UsoItem.Trim Like "[1-7]") Then
            MsgBox("Aplicação Uso Item Inválido!", MsgBoxStyle.Exclamation, "ERRO")
            Exit Sub
        Else
            ' Answering No leaves without touching the database.
            If MsgBox("Deseja Aplicar o mesmo 'Uso Item' para esses Relacionamentos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Dim ConnectionSPED As New OleDb.OleDbConnection
        Dim CommandSPED As New OleDb.OleDbCommand
        Dim sql As String = ""
        Dim i As Integer
        Dim TransacaoSPED As OleDb.OleDbTransaction = Nothing
        ConnectionSPED.ConnectionString = ConnectionStringSPED
        CommandSPED.Connection = ConnectionSPED

        Try
            If ConnectionSPED.State = ConnectionState.Closed Then
                ConnectionSPED.Open()
            End If
            ' Commands built in the loop must carry this transaction, or the provider rejects them
            ' while it is open.
            TransacaoSPED = ConnectionSPED.BeginTransaction()
            CommandSPED.Transaction = TransacaoSPED

            ' All statements run in one transaction. If an exception stops the loop, every delete
            ' and insert already made is rolled back.
            For i = 0 To DataGridView1.Rows.Count - 1

                ' Delete followed by insert replaces the relation for each cnpjcpf and
                ' ProdutoEmitente pair under the fixed cnpjcpfMandatorio value. A pair with no
                ' earlier row is simply inserted.
                sql = "delete ProdutoEmitente "
                sql = sql & " where cnpjcpfMandatorio = '99999999999999'"
                ' Values are embedded as literals through Funcoes.aspas. A cell whose Value is
                ' Nothing throws on ToString, which sends control to the catch and rolls back.
                sql = sql & " and cnpjcpf = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("cnpjcpf").Value.ToString.Trim)
                sql = sql & " and ProdutoEmitente = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("ProdutoEmitente").Value.ToString.Trim)
                CommandSPED.CommandText = sql
                CommandSPED.ExecuteNonQuery()

                sql = "insert into ProdutoEmitente ("
                sql = sql & "cnpjcpf,"
                sql = sql & "ProdutoEmitente,"
                sql = sql & "cnpjcpfMandatorio,"
                sql = sql & "Produto,"
                sql = sql & "DataHoraRelacionamento,"
                sql = sql & "Usuario,"
                sql = sql & "UsuarioAlteracao,"
                sql = sql & "UnidadeCompra,"
                sql = sql & "FatorConvEstoque,"
                sql = sql & "UsoNFEntrada"
                sql = sql & ") values ("
                sql = sql & Funcoes.aspas(DataGridView1.Rows(i).Cells("cnpjcpf").Value.ToString.Trim) & ","
                sql = sql & Funcoes.aspas(DataGridView1.Rows(i).Cells("ProdutoEmitente").Value.ToString.Trim) & ","
                sql = sql & "'99999999999999',"
                ' Every row is pointed at the same product, the one shown in txtProduto.
                sql = sql & Funcoes.aspas(txtProduto.Text.Trim) & ","
                ' The timestamp comes from the database server's clock. Both user columns get the
                ' current login because the row is recreated.
                sql = sql & "GetDate(),"
                sql = sql & Funcoes.aspas(MySettingsUsuarioLogin) & ","
                sql = sql & Funcoes.aspas(MySettingsUsuarioLogin) & ","
                sql = sql & Funcoes.aspas(DataGridView1.Rows(i).Cells("UnidadeCompra").Value.ToString.Trim) & ","
                ' The conversion factor goes through Funcoes.SQLDecimal instead of being quoted,
                ' so it is written as a number.
                sql = sql & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("FatorConvEstoque").Value.ToString.Trim) & ","
                sql = sql & Funcoes.aspas(UsoItem.Trim) & ")"
                CommandSPED.CommandText = sql
                CommandSPED.ExecuteNonQuery()
            Next
            TransacaoSPED.Commit()
            ' Clearing the reference after the commit means a later failure in the grid refresh
            ' does not attempt a Rollback on a transaction that is already committed.
            TransacaoSPED = Nothing

            ' The grids are reloaded only after the commit, so they show the saved state. Both
            ' grids are then reformatted because repopulating them resets their layout.
            Dim TORROREXProdutoEmitente As New ProdutoEmitente(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            TORROREXProdutoEmitente.CaixaEntrada = Me.CaixaEntrada
            TORROREXProdutoEmitente.UsarBaseFisicaSPED = UsarBaseFisicaSPED
            TORROREXProdutoEmitente.PopulaGridImpExp(DataGridView1, DataGridView2, "CadProduto", "", txtProduto.Text, "")
            FormataDataGridProdutoEmitente(DataGridView1)
            FormataDataGridProdutoEmitente(DataGridView2)
            MsgBox("Alteração Efetuada Com Sucesso", MsgBoxStyle.Information, "MENSAGEM")

        Catch ex As OleDb.OleDbException
            If TransacaoSPED IsNot Nothing Then TransacaoSPED.Rollback()
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch ex As Exception
            If TransacaoSPED IsNot Nothing Then TransacaoSPED.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            ' Finally closes the connection on every path, including the Exit Sub calls inside the
            ' catches.
            If ConnectionSPED.State = ConnectionState.Open Then
                ConnectionSPED.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same three gates as the PLU swap, without the TSPED and empty-grid checks, then
    ''' passes connection strings, tax regime settings and the user profile to the NCM log dialog.
    ''' </summary>
    Private Sub btnProdutosNCMLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProdutosNCMLog.Click
        Dim Seguranca As Seguranca

        Try
            Seguranca = New Seguranca(MySettingsUsuarioLogin)
            If Seguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If ManutencaoProibida = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & _
                   "Esta Funcionalidade esta Desabilitada nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        Dim ProdutosNCMLog As New frmProdutosNCMLog
        ProdutosNCMLog.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        ProdutosNCMLog.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        ProdutosNCMLog.MySettingsConnectionStringSPED = ConnectionStringSPED
        ProdutosNCMLog.NomeDatabaseSPED = NomeDatabaseSPED
        ProdutosNCMLog.MySettingsPermCadastroProdutos = MySettingsPermCadastroProdutos
        ProdutosNCMLog.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        ProdutosNCMLog.CaixaEntrada = Me.CaixaEntrada
        ProdutosNCMLog.CaixaEntradaBaseRelacionaProduto = CaixaEntradaBaseRelacionaProduto
        ProdutosNCMLog.UF = UF
        ProdutosNCMLog.IndAtiv = IndAtiv
        ProdutosNCMLog.RegimeTributario = RegimeTributario
        ProdutosNCMLog.RegimeEspecialICMS = RegimeEspecialICMS
        ProdutosNCMLog.RegimeBenefEspICMS = RegimeBenefEspICMS
        ProdutosNCMLog.Perfil = MySettingsPerfilUsuario
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ProdutosNCMLog.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only the permission gate applies here. The historical flag is passed on to the dialog
    ''' instead of being checked.
    ''' </summary>
    Private Sub btnDivergenciaCESTProdNFE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDivergenciaCESTProdNFE.Click
        Try
            Dim Seguranca As New Seguranca(MySettingsUsuarioLogin)
            If Seguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        Dim Divergencias As New frmRFDDivergenciasNCM
        Divergencias.Text = "CESTs Divergentes x NFEs de Entrada -    (" & Me.CaixaEntrada & ")"
        Divergencias.CaixaEntrada = Me.CaixaEntrada
        Divergencias.NomeCaixaEntrada = NomeCaixaEntrada
        Divergencias.ConnectionStringSPED = ConnectionStringSPED

        Divergencias.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        Divergencias.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        Divergencias.MySettingsIDCentralizador = MySettingsIDCentralizador
        Divergencias.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        Divergencias.MySettingsEstaServidorHistorico = EstaServidorHistorico

        ' CEST = True puts the shared divergence form in CEST mode. Its Excel button is shown and
        ' dgvCEST is hidden.
        Divergencias.CEST = True
        Divergencias.btnExcel.Visible = True
        Divergencias.dgvCEST.Visible = False
        Divergencias.IndAtiv = IndAtiv
        Divergencias.UF = UF

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Divergencias.ShowDialog()
    End Sub

    ''' <summary>
    ''' Files one revision request per product in dtgProdutos. Gates: historical connection, PRD
    ''' equal to "S", a configured NomeDatabaseSPED, ManutencaoProibida, a non-empty grid, and a
    ''' confirmation.
    ''' </summary>
    Private Sub btnSolicitarRevisaoProdutosSelecionados_Click(ByVal sender As System.Object, _
                                                              ByVal e As System.EventArgs) Handles btnSolicitarRevisaoProdutosSelecionados.Click
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If PRD <> "S" Then
            MsgBox("Funcionalidade Não Contratada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If NomeDatabaseSPED.Trim.Length = 0 Then
            MsgBox("Base de Dados ref. ao Cadastro de Produto Não Configurada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If ManutencaoProibida = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        Dim CodigoProduto As String
        Dim TipoItem As String
        Dim Descricao As String
        Dim Unidade As String
        Dim Capitulo As String
        Dim Apelido As String

        If dtgProdutos.Rows.Count = 0 Then
            MsgBox("Não Existe Produtos Na GRID Para Serem Solicitados!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If MsgBox("Deseja Gerar Nova Solicitação de Revisão de 100% dos Produtos que estão na Grid?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' One Produtos instance serves every row of the loop.
        Dim frmProdutoInst = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        Dim _item As String
        Dim _uso As String
        For i As Integer = 0 To dtgProdutos.Rows.Count - 1
            ' The grid columns cross over: column "CB" fills TipoItem and column "TipoItem" fills
            ' _uso. Argument order in the call below depends on this pairing.
            CodigoProduto = dtgProdutos.Rows(i).Cells("Produto").Value.ToString.Trim
            TipoItem = dtgProdutos.Rows(i).Cells("CB").Value.ToString.Trim
            Descricao = dtgProdutos.Rows(i).Cells("Descricao").Value.ToString.Trim
            Unidade = dtgProdutos.Rows(i).Cells("UnidadeEstoque").Value.ToString.Trim
            Capitulo = dtgProdutos.Rows(i).Cells("Capitulo").Value.ToString.Trim
            _item = dtgProdutos.Rows(i).Cells("Item").Value.ToString.Trim
            _uso = dtgProdutos.Rows(i).Cells("TipoItem").Value.ToString.Trim
            Apelido = dtgProdutos.Rows(i).Cells("Apelido").Value.ToString.Trim

            ' Description and Apelido have line feeds removed. Capitulo and Item are joined, so
            ' "22" and "03" give "2203".
            If frmProdutoInst.SalvarNovaSolicitacaoRevisaoProduto(NomeDatabaseSPED, CodigoProduto.Trim, _uso.Trim, _
                TipoItem.Trim, Descricao.Trim.Replace(vbLf, ""), Apelido.Trim.Replace(vbLf, ""), Unidade.Trim, Capitulo.Trim & _item.Trim, _
                "P", MySettingsUsuarioLogin) = False Then
                ' Rows are saved one by one with no transaction. On a failure, Yes stops and keeps
                ' the rows already saved, and No skips to the next row.
                If MsgBox("Deseja Interromper o Processamento no Produto Abaixo?" & vbNewLine & vbNewLine & _
                    " -> Produto: " & CodigoProduto & "-" & Descricao, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "MENSAGEM") = MsgBoxResult.Yes Then
                    MsgBox("Processamento Interrompido!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
            End If
        Next

        ' The message appears whenever the loop ends, even if some rows failed and the user chose
        ' to continue.
        MsgBox("Processamento Concluído Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
    End Sub

    ''' <summary>
    ''' Same as the CEST handler, but OrigemMercadoria is set instead. The Excel button, dgvCEST and
    ''' UF are left at the dialog's defaults.
    ''' </summary>
    Private Sub btnDivergenciaOrigMerc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDivergenciaOrigMerc.Click
        Try
            Dim Seguranca As New Seguranca(MySettingsUsuarioLogin)
            If Seguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        Dim Divergencias As New frmRFDDivergenciasNCM
        Divergencias.Text = "Origem de Mercadoria Divergentes x NFEs de Entrada -    (" & Me.CaixaEntrada & ")"
        Divergencias.CaixaEntrada = Me.CaixaEntrada
        Divergencias.NomeCaixaEntrada = NomeCaixaEntrada
        Divergencias.ConnectionStringSPED = ConnectionStringSPED

        Divergencias.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        Divergencias.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        Divergencias.MySettingsIDCentralizador = MySettingsIDCentralizador
        Divergencias.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        Divergencias.MySettingsEstaServidorHistorico = EstaServidorHistorico

        Divergencias.OrigemMercadoria = True
        Divergencias.IndAtiv = IndAtiv

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Divergencias.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each tick re-queries notifications, so the button colour follows the database.
    ''' </summary>
    Private Sub tmrNotificacoes_Tick(sender As System.Object, e As System.EventArgs) Handles tmrNotificacoes.Tick
        ExistemNotificacoes()
    End Sub

    ''' <summary>
    ''' Reloads released notifications into ProdutosNotificacoesImp and sets the button state. Any
    ''' unread row turns the button red and starts the blink timer. No unread rows leaves it
    ''' WhiteSmoke with blinking stopped.
    ''' </summary>
    Private Sub ExistemNotificacoes()
        Dim ConexaoCentralizador As New OleDb.OleDbConnection
        Dim CommandCentralizador As New OleDb.OleDbCommand
        Dim TabelaNotificacoes As New DataSet
        Dim sql As String

        Try
            ' Emptying the DataSet first makes Fill build a fresh table rather than adding rows to
            ' the previous result.
            ProdutosNotificacoesImp.Tables.Clear()

            ConexaoCentralizador.ConnectionString = MySettingsConnectionStringCENTRALIZADOR
            If ConexaoCentralizador.State = ConnectionState.Closed Then
                ConexaoCentralizador.Open()
            End If
            CommandCentralizador.Connection = ConexaoCentralizador

            sql = "select Titulo, Texto, DataHoraCriacao,"
            ' VISTO is 'S' only when the read-log table has a row whose DataHoraEnvio matches the
            ' notification's DataHoraCriacao, for this login, with DataHoraLido filled. The
            ' creation timestamp acts as the key between the two tables.
            sql = sql & " 'VISTO' = case when exists (select * from TORROREXNotificacoesCaixaEntrada l "
            sql = sql & " where l.DataHoraEnvio = n.DataHoraCriacao"
            sql += " and l.UsuarioLido = " & Funcoes.aspas(MySettingsUsuarioLogin)
            sql = sql & " and DataHoraLido is not null )  then 'S'"
            sql = sql & " else 'N' end"
            sql = sql & " from [BRANCO].[MYGASGER].[dbo].[TORROREXMatrizNotificacoes] n  "
            ' Only notifications whose release time has passed on the server are listed, newest
            ' first.
            sql = sql & " where" & vbTab & " n.DataHoraLiberadoLeitura <= getdate() "
            sql = sql & " order by DataHoraCriacao desc"

            CommandCentralizador.CommandText = sql
            Dim AdaptadorNotificacoes As New OleDb.OleDbDataAdapter
            AdaptadorNotificacoes.SelectCommand = CommandCentralizador
            AdaptadorNotificacoes.Fill(ProdutosNotificacoesImp, "ProdutosNotificacoesImp")

            Dim ArrayNotificacoesNaoVistas() As DataRow
            ArrayNotificacoesNaoVistas = ProdutosNotificacoesImp.Tables("ProdutosNotificacoesImp").Select("VISTO = 'N'")
            ' With five rows of which two have VISTO = 'N', the button turns red and blinks. With
            ' all five 'S', it stays WhiteSmoke and the blink timer stops.
            If ArrayNotificacoesNaoVistas.Length = 0 Then
                btnNotificacao.BackColor = Color.WhiteSmoke
                tmrPiscarBotao.Stop()
            Else
                btnNotificacao.BackColor = Color.Red
                tmrPiscarBotao.Start()
            End If
            ' Exit Sub inside Try still runs Finally, so the connection is closed.
            Exit Sub

        Catch ex As Exception
            ' This method also runs on every tmrNotificacoes tick. The timer is paused while this
            ' box is open, so an error that keeps happening shows it again on a later tick.
            Dim TimerAtivo As Boolean = tmrNotificacoes.Enabled
            tmrNotificacoes.Stop()
            MsgBox(ex.Message)
            If TimerAtivo Then tmrNotificacoes.Start()
            Exit Sub
        Finally
            If ConexaoCentralizador.State = ConnectionState.Open Then
                ConexaoCentralizador.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs the query, then opens the notification list when at least one released notification
    ''' exists, read or not. Blinking is stopped before the dialog opens.
    ''' </summary>
    Private Sub btnNotificacao_Click(sender As System.Object, e As System.EventArgs) Handles btnNotificacao.Click
        Try
            ' If the query failed, its own handler has already reported the error. The table is
            ' then absent, and the lookup below throws into this method's Catch.
            Call ExistemNotificacoes()
            If ProdutosNotificacoesImp.Tables("ProdutosNotificacoesImp").Rows.Count = 0 Then
                MsgBox("Não existem novas notificações!", , "ATENÇÃO")
                Exit Sub
            Else
                tmrPiscarBotao.Stop()
                btnNotificacao.BackColor = Color.WhiteSmoke
            End If

            Dim NotificacoesImp As New ProdutosNotificacoesImp
            ' The dialog is bound to this form's own table, not a copy. Its columns exist only
            ' after binding, so they are hidden afterwards.
            NotificacoesImp.DataGridView1.DataSource = Me.ProdutosNotificacoesImp.Tables("ProdutosNotificacoesImp")
            NotificacoesImp.DataGridView1.Columns("Texto").Visible = False
            NotificacoesImp.DataGridView1.Columns("DataHoraCriacao").Visible = False
            NotificacoesImp.DataGridView1.Columns("VISTO").Visible = False
            NotificacoesImp.ConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
            NotificacoesImp.CaixaEntrada = CaixaEntrada
            NotificacoesImp.MySettingsUsuarioLogin = MySettingsUsuarioLogin
            NotificacoesImp.ShowDialog()

            ' Clearing after the dialog closes drops the stale read flags. The next tick reloads
            ' them and sets the colour again.
            ProdutosNotificacoesImp.Tables.Clear()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each tick swaps red and WhiteSmoke. ExistemNotificacoes and the button click stop the timer
    ''' and leave the colour at WhiteSmoke.
    ''' </summary>
    Private Sub tmrPiscarBotao_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPiscarBotao.Tick
        If btnNotificacao.BackColor = Color.Red Then
            btnNotificacao.BackColor = Color.WhiteSmoke
        Else
            btnNotificacao.BackColor = Color.Red
        End If
    End Sub
End Class

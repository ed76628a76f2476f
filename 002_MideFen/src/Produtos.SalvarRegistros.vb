Imports System.Data.OleDb
Imports MideFen.Constants
Imports MideFen.TORROREXStructures
Imports RalvaNia

Partial Public Class Produtos

    ''' <summary>
    ''' Saves one product and its dependent tables in a single transaction on the shared DB
    ''' connection. The product's own values come from members of the class (Produto, Descricao, the
    ''' account and tax fields), and the child rows come from the grids passed in. Acao selects the
    ''' path: "I" inserts the product row, "A" updates it, and "W" leaves the product row alone and
    ''' writes mostly tax data. PRD = "S" skips the federal and state tax writes. Any failure rolls
    ''' everything back and is rethrown with a message prefix.
    ''' </summary>
    Public Sub SalvarRegistros(IndAtiv As String, Acao As String,
                               ByRef DataGridView2 As DataGridView, ByRef dtgEAN As DataGridView, ByRef dtg0205 As DataGridView,
                               VincularCaixaEntradaProdutosCB As String, PRD As String, TSPED As String,
                               PrecisaAbrirSolicitacaoRevisaoProduto As Boolean, NomeBuffer As String, IDCentralizador As String, CaixaEntrada As String, ProcessandoViewProdutosDormenia As Boolean,
                               Optional ByRef dtgProdutosAtomicos As DataGridView = Nothing)

        ' Everything runs under one Try, so any failure reaches the catch blocks. That includes
        ' the overlap exceptions thrown deliberately below. The catch blocks roll back objTran
        ' before the error leaves the method.
        Try

            ' These hold the product row as it was before an "A" update. They stay blank for "I"
            ' and "W", so every later comparison against them treats those actions as having no
            ' previous value.
            Dim DescricaoAntiga As String
            Dim DataCriacaoAntera As String
            Dim contacontabilAntiga As String
            Dim ContaContabilEntradasAntiga As String
            ' Inseriu becomes True only when an "A" update changes the description. It then drives
            ' the R0205 history rows further down, which record the old and new description.
            Dim Inseriu As Boolean
            Dim TipoItemAnterior As String

            ' The blank defaults matter for R0205: a blank DataCriacaoAntera makes the empty-grid
            ' history row fall back to the fixed start date.
            DescricaoAntiga = ""
            DataCriacaoAntera = ""
            contacontabilAntiga = ""
            ContaContabilEntradasAntiga = ""
            TipoItemAnterior = ""
            Inseriu = False

            ' DB, cmd, objTran, RS and SQL are members shared by the class, not locals, so calls
            ' into this method must not overlap with other uses of them.
            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' With the transaction attached to cmd, every following command, reads included, runs
            ' inside the same unit. The Commit near the end or the Rollback in a catch block then
            ' decides all of them together.
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            ' "W" writes nothing to Produtos, ProdutosCB, R0205 or ProdutosAtomicos here. Control
            ' falls through to the ProdutoReferencialSPED reset and the tax sections below.
            If Acao = "W" Then ' não tem comando WEB

            Else
                If Acao = "I" Then
                    ' The whole INSERT text comes from MontaStringINSERTProdutos, with TSPED
                    ' forwarded to it. The statement is executed further down, at the same point
                    ' as the UPDATE path.
                    SQL = MontaStringINSERTProdutos("Produtos", True, TSPED)
                ElseIf Acao = "A" Then
                    ' Reads the stored description, creation date, both accounts and item type
                    ' before they are overwritten. This allows changes to be detected and lets the
                    ' creation date serve as a start date for R0205 history. If no row matches,
                    ' all five stay blank.
                    SQL = " SELECT Descricao, DataCriacao, ContaContabil, ContaContabilEntradas, TipoItem FROM Produtos (NOLOCK)"
                    ' Every read and write of Produtos in this method filters on the same fixed
                    ' cnpjcpfMandatorio literal together with Produto.
                    SQL &= " WHERE cnpjcpfMandatorio = " & aspas("99999999999999")
                    SQL &= " AND Produto = " & aspas(Produto)
                    cmd.CommandText = SQL
                    RS = cmd.ExecuteReader()
                    If RS.Read Then
                        DescricaoAntiga = RS("Descricao").ToString.Trim
                        DataCriacaoAntera = RS("DataCriacao").ToString.Trim
                        contacontabilAntiga = RS("ContaContabil").ToString.Trim
                        ContaContabilEntradasAntiga = RS("ContaContabilEntradas").ToString.Trim
                        TipoItemAnterior = RS("TipoItem").ToString.Trim
                    End If
                    ' The reader is closed here, before the next command runs on the same
                    ' connection.
                    RS.Close()

                    ' Both sides are trimmed, so a change only in leading or trailing spaces does
                    ' not count. Example: when no stored row was found, the old description is
                    ' blank, so any non-blank Descricao sets Inseriu to True.
                    If DescricaoAntiga.Trim <> Descricao.Trim Then
                        Inseriu = True
                    End If

                    ' VB gives And higher precedence than Or. The test therefore reads: (entry
                    ' account changed And new entry account is not "0" or blank) Or (account
                    ' changed And new account is not "0" or blank) Or description changed Or item
                    ' type changed. Example: a stored entry account "3101" with a new value "0"
                    ' fails the first term, so blanking an account alone never triggers the reset.
                    ' contacontabil and ContaContabil are the same member, because VB names are
                    ' case-insensitive.
                    If ContaContabilEntradasAntiga.Trim <> ContaContabilEntradas.Trim And (ContaContabilEntradas.Trim <> "0" And ContaContabilEntradas.Trim <> "") Or
                       contacontabilAntiga.Trim <> contacontabil.Trim And (contacontabil.Trim <> "0" And contacontabil.Trim <> "") Or
                       DescricaoAntiga.Trim <> Descricao.Trim Or
                       TipoItemAnterior.Trim <> TipoItem.Trim Then
                        ' Blanks both analytic account columns in every
                        ' TORROREXContaContabilSintetica row of this product, with no
                        ' cnpjcpfMandatorio filter. Those rows then no longer carry values tied to
                        ' the old accounts, description or item type.
                        SQL = "UPDATE TORROREXContaContabilSintetica SET "
                        SQL &= " ContaContabilAnaliticaSaida ='', ContaContabilAnaliticaEntrada =''"
                        SQL &= " Where Produto = " & aspas(Produto)
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    End If

                    ' Every SET fragment ends with a comma, and ArmazemSped, added last without
                    ' one, closes the list. Any new optional field must go before ArmazemSped with
                    ' its trailing comma, or the statement becomes invalid.
                    SQL = "UPDATE Produtos SET "
                    SQL &= "CB = " & aspas(CB) & ","
                    SQL &= "Apelido = " & aspas(Apelido) & ","
                    SQL &= "ValorRefVenda = " & SQLDecimal(ValorRefVenda) & ","
                    ' While the view is being processed, QtdeUnitICMSValorPauta and, further down,
                    ' ProdutoInsumoConsumoCreditoICMS are left out of the SET list, so their
                    ' stored values stay untouched.
                    If Not ProcessandoViewProdutosDormenia Then
                        SQL &= "QtdeUnitICMSValorPauta = " & SQLDecimal(QtdeUnitICMSValorPauta) & ","
                    End If
                    SQL &= "ProdutoRegistroSped = " & aspas(ProdutoRegistroSped) & ","
                    ' Only line feeds are removed, after trimming; carriage returns are kept.
                    ' Example: "A", CR, LF, "B" is stored as "A", CR, "B".
                    SQL &= "Descricao = " & aspas(Descricao.Trim.Replace(vbLf, "")) & ","
                    SQL &= "DescricaoFiscal = " & aspas(DescricaoFiscal.Trim.Replace(vbLf, "")) & ","
                    SQL &= "UnidadeEstoque = " & aspas(UnidadeEstoque) & ","
                    SQL &= "UnidadeComercial = " & aspas(UnidadeComercial) & ","
                    SQL &= "FatorConvComercial = " & SQLDecimal(FatorConvComercial) & ","
                    SQL &= "TipoItem = " & aspas(TipoItem) & ","
                    SQL &= "GeneroItem = " & aspas(GeneroItem) & ","
                    SQL &= "OrigemMercadoria = " & aspas(OrigemMercadoria) & ","
                    SQL &= "EX_IPI = " & aspas(EX_IPI) & ","
                    SQL &= "Capitulo = " & aspas(Capitulo) & ","
                    SQL &= "Item = " & aspas(ItemNCM) & ","
                    SQL &= "IndicadorPropriedade = " & aspas(IndicadorPropriedade) & ","
                    SQL &= "CnpjCpfPropriedade = " & aspas(CnpjCpfPropriedade) & ","
                    SQL &= "ProdutoReferencialSPED = " & aspas(ProdutoReferencialSPED) & ","
                    ' For "Externa", each account is written only when it is neither "0" nor
                    ' blank, so that origin cannot wipe a stored account, and the two service
                    ' codes are not touched. Every other origin writes all four columns
                    ' unconditionally, blanks included.
                    If OrigemProcesso = "Externa" Then
                        If ContaContabil.Trim <> "0" And ContaContabil.Trim <> "" Then
                            SQL &= "ContaContabil = " & aspas(ContaContabil) & ","
                        End If
                        If ContaContabilEntradas.Trim <> "0" And ContaContabilEntradas.Trim <> "" Then
                            SQL &= "ContaContabilEntradas = " & aspas(ContaContabilEntradas) & ","
                        End If
                    Else
                        SQL &= "CodigoServico = " & aspas(CodigoServico) & ","
                        SQL &= "CodigoServicoPrestados = " & aspas(CodigoServicoPrestados) & ","
                        SQL &= "ContaContabil = " & aspas(ContaContabil) & ","
                        SQL &= "ContaContabilEntradas = " & aspas(ContaContabilEntradas) & ","
                    End If
                    If Not ProcessandoViewProdutosDormenia Then
                        SQL &= "ProdutoInsumoConsumoCreditoICMS = " & aspas(ProdutoInsumoConsumoCreditoICMS) & ","
                    End If
                    SQL &= "BeneficioEspecial = " & aspas(BeneficioEspecial) & ","
                    SQL &= "FlagCombustivel = " & aspas(FlagCombustivel) & ","
                    SQL &= "BloqueadoImpSPED = " & aspas(BloqueadoImpSPED) & ","
                    SQL &= "cProdANP = " & aspas(cProdANP) & ","
                    SQL &= "FormulacaoDireta = " & aspas(FormulacaoDireta) & ","
                    SQL &= "Desativado = " & aspas(Desativado) & ","
                    SQL &= "NaoSincBuffer = " & aspas(NaoSincBuffer) & ","
                    SQL &= "IgnorarDivergICMS = " & aspas(IgnorarDivergICMS) & ","
                    ' DataCadastramento is stamped with the server time on every update, not only
                    ' on creation.
                    SQL &= "DataCadastramento = GETDATE(),"
                    SQL &= "UsuarioAlteracao = " & aspas(MySettingsUsuarioLogin) & ","
                    SQL &= "ProdutoEssencial = " & aspas(ProdutoEssencial) & ","
                    ' With PRD = "S" and NaoSincBuffer = "S", the revision answer is blanked and
                    ' its user and time are set to NULL. An earlier resolution therefore does not
                    ' stay attached to the product.
                    If PRD = "S" Then
                        If NaoSincBuffer = "S" Then
                            SQL &= "RevisaoDivergRespostaSolucao = '',"
                            SQL &= "RevisaoDivergUsuarioSolucao  = NULL,"
                            SQL &= "RevisaoDivergDataHoraSolucao = NULL,"
                        End If
                    End If

                    ' Only an OrigemProcesso of exactly "Tela TORROREXProduto" stamps the
                    ' screen-change time and user. Other origins leave those columns as stored.
                    If OrigemProcesso = "Tela TORROREXProduto" Then
                        SQL &= "DataAlteracaoTela = GETDATE(),"
                        SQL &= "UsuarioAlteracaoTela = " & aspas(MySettingsUsuarioLogin) & ","
                    End If

                    ' The classification columns are written only when TSPED is "S"; otherwise
                    ' their stored values are kept.
                    If TSPED = "S" Then
                        SQL &= "FlagGenerico = " & aspas(FlagGenerico) & ","
                        SQL &= "FlagControlaEstoque = " & aspas(FlagControlaEstoque) & ","
                        SQL &= "Departamento = " & aspas(Departamento) & ","
                        SQL &= "Setor = " & aspas(Setor) & ","
                        SQL &= "Grupo = " & aspas(Grupo) & ","
                        SQL &= "SubGrupo = " & aspas(SubGrupo) & ","
                        SQL &= "Familia = " & aspas(Familia) & ","
                    End If
                    SQL &= "ArmazemSped = " & aspas(ArmazemSped)
                    SQL &= " WHERE cnpjcpfMandatorio = " & aspas("99999999999999")
                    SQL &= " AND Produto = " & aspas(Produto)
                End If

                ' Runs whichever statement Acao selected: the INSERT from
                ' MontaStringINSERTProdutos or the UPDATE built above.
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                ' While the view is being processed, the exact statement just run is logged
                ' together with the product, description and action.
                If ProcessandoViewProdutosDormenia Then
                    GravaLogSpedSincVIEWProdutos(Produto, Descricao, Acao, SQL, True)
                End If


                'Salva Produtos CB
                '**********************************
                If Not dtgEAN Is Nothing Then
                    ' Barcodes are replaced, not merged: the product's ProdutosCB rows are deleted
                    ' and every non-blank grid row is inserted again. With
                    ' VincularCaixaEntradaProdutosCB = "S", the delete is limited to the current
                    ' CaixaEntrada, so rows under other CaixaEntrada values survive, and the
                    ' inserts carry that same CaixaEntrada.
                    SQL = "DELETE ProdutosCB"
                    SQL &= " where cnpjcpfMandatorio = " & aspas("99999999999999")
                    SQL &= " and Produto = " & aspas(Produto)
                    If VincularCaixaEntradaProdutosCB = "S" Then
                        SQL &= " and CaixaEntrada = " & aspas(CaixaEntrada)
                    End If
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                    ' An empty grid still runs the delete above, leaving the product with no
                    ' barcodes in that scope.
                    For i = 0 To dtgEAN.Rows.Count - 1
                        ' Rows whose CB cell is null or only spaces are skipped, such as the
                        ' grid's new-row placeholder, whose cells are null.
                        If dtgEAN.Rows(i).Cells("CB").Value Is Nothing Then Continue For
                        If dtgEAN.Rows(i).Cells("CB").Value.ToString.Trim.Length = 0 Then Continue For

                        SQL = "INSERT ProdutosCB("
                        SQL &= "cnpjcpfMandatorio,"
                        SQL &= "Produto,"
                        SQL &= "CB,"
                        SQL &= "FatorConvComercial"
                        ' The CaixaEntrada column and its value are added under the same
                        ' condition, which keeps the column list and the VALUES list the same
                        ' length.
                        If VincularCaixaEntradaProdutosCB = "S" Then
                            SQL &= ",CaixaEntrada"
                        End If
                        SQL &= ") VALUES ("
                        SQL &= aspas("99999999999999") & ","
                        SQL &= aspas(Produto) & ","
                        SQL &= aspas(dtgEAN.Rows(i).Cells("CB").Value.ToString.Trim) & ","
                        ' FatorConvComercial is read with .Value.ToString, so every row with a
                        ' barcode needs a value in that cell.
                        SQL &= SQLDecimal(dtgEAN.Rows(i).Cells("FatorConvComercial").Value.ToString.Trim)
                        If VincularCaixaEntradaProdutosCB = "S" Then
                            SQL &= "," & aspas(CaixaEntrada)
                        End If
                        SQL &= ")"

                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    Next i
                End If

                ' Automatic R0205 history, used only for the view when an "A" update changed the
                ' description. The row ending today is deleted first, so several saves on one day
                ' keep a single row for today, holding the latest pair of descriptions.
                If ProcessandoViewProdutosDormenia And Inseriu Then
                    SQL = "DELETE R0205"
                    SQL &= " where COD_ITEM = " & aspas(Produto)
                    SQL &= " and   DT_FIM = " & Funcoes.SQLDate(Now.Date, "S", "Date")
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                    ' INSERT ... SELECT lets the server compute DT_INI. The new period starts the
                    ' day after the most recent DT_FIM earlier than today, or at the fixed date in
                    ' the ELSE branch when there is none. Example: if the last earlier period
                    ' ended on day D, the new row covers D+1 through today. COD_ITEM_ANT is always
                    ' written blank.
                    SQL = "INSERT R0205 ( Ano,"
                    SQL &= " Mes,"
                    SQL &= " CaixaEntrada,"
                    SQL &= " COD_ITEM,"
                    SQL &= " COD_ITEM_ANT,"
                    SQL &= " DESCRICAO,"
                    SQL &= " DESCRICAO_ANT,"
                    SQL &= " DT_INI,"
                    SQL &= " DT_FIM ) " & vbCrLf
                    SQL &= " SELECT "
                    SQL &= " ANO = " & Funcoes.aspas(Now.Year) & ","
                    SQL &= " MES = " & Funcoes.aspas(Now.Month) & ","
                    SQL &= " CaixaEntrada = " & Funcoes.aspas(CaixaEntrada) & ","
                    SQL &= " COD_ITEM = " & Funcoes.aspas(Produto) & ","
                    SQL &= " COD_ITEM_ANT = " & Funcoes.aspas("") & ","
                    SQL &= " DESCRICAO = " & Funcoes.aspas(Descricao) & ","
                    SQL &= " DESCRICAO_ANT = " & Funcoes.aspas(DescricaoAntiga) & ","
                    SQL &= " DT_INI = (CASE WHEN (SELECT TOP 1 1 FROM R0205 r WHERE r.COD_ITEM = " & Funcoes.aspas(Produto) & " AND r.DT_FIM < " & Funcoes.SQLDate(Now.Date, "S", "Date") & " ORDER BY r.DT_FIM DESC ) is not null "
                    SQL &= "           THEN dateadd(day,1,(SELECT TOP 1 r.DT_FIM FROM R0205 r WHERE r.COD_ITEM = " & Funcoes.aspas(Produto) & " AND r.DT_FIM < " & Funcoes.SQLDate(Now.Date, "S", "Date") & " ORDER BY r.DT_FIM DESC ))"
                    SQL &= "           ELSE '2010-01-01' END),"
                    SQL &= " DT_FIM = " & Funcoes.SQLDate(Now.Date, "S", "Date")
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                End If

                ' When the R0205 grid is passed, every R0205 row of the product is deleted,
                ' whatever its dates, and the grid rows are written back. This also removes any
                ' row the view block above just inserted.
                If Not dtg0205 Is Nothing Then

                    SQL = "DELETE R0205"
                    SQL &= " where COD_ITEM = " & aspas(Produto)

                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                    ' Rows with a null or blank COD_ITEM are skipped. In every kept row, each
                    ' other cell is read with .Value.ToString, so all of them need values.
                    For i = 0 To dtg0205.Rows.Count - 1

                        If dtg0205.Rows(i).Cells("COD_ITEM").Value Is Nothing Then Continue For
                        If dtg0205.Rows(i).Cells("COD_ITEM").Value.ToString.Trim.Length = 0 Then Continue For

                        SQL = "INSERT R0205 ( Ano,"
                        SQL &= " Mes,"
                        SQL &= " CaixaEntrada,"
                        SQL &= " COD_ITEM,"
                        SQL &= " COD_ITEM_ANT,"
                        SQL &= " DESCRICAO,"
                        SQL &= " DESCRICAO_ANT,"
                        SQL &= " DT_INI,"
                        SQL &= " DT_FIM "
                        SQL &= ") VALUES ("
                        SQL &= aspas(dtg0205.Rows(i).Cells("Ano").Value.ToString.Trim) & ","
                        SQL &= aspas(dtg0205.Rows(i).Cells("Mes").Value.ToString.Trim) & ","
                        SQL &= aspas(dtg0205.Rows(i).Cells("CaixaEntrada").Value.ToString.Trim) & ","
                        SQL &= aspas(dtg0205.Rows(i).Cells("COD_ITEM").Value.ToString.Trim) & ","
                        SQL &= aspas(dtg0205.Rows(i).Cells("COD_ITEM_ANT").Value.ToString.Trim) & ","
                        SQL &= aspas(dtg0205.Rows(i).Cells("DESCRICAO").Value.ToString.Trim) & ","
                        SQL &= aspas(dtg0205.Rows(i).Cells("DESCRICAO_ANT").Value.ToString.Trim) & ","
                        ' DT_INI and DT_FIM go through Funcoes.SQLDate with the same arguments
                        ' that are used for today's date elsewhere in this method.
                        SQL &= Funcoes.SQLDate(dtg0205.Rows(i).Cells("DT_INI").Value.ToString.Trim, "S", "Date") & ","
                        SQL &= Funcoes.SQLDate(dtg0205.Rows(i).Cells("DT_FIM").Value.ToString.Trim, "S", "Date")
                        SQL &= ")"

                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    Next i

                    ' DtUltimaConfigAtualizada becomes "S" when any grid row ends today. That
                    ' means a history row for today is already among the rows just reinserted.
                    Dim DtUltimaConfigAtualizada As String

                    DtUltimaConfigAtualizada = "N"
                    For i = 0 To dtg0205.Rows.Count - 1
                        If dtg0205.Rows(i).Cells("DT_FIM").Value = Now.Date Then
                            DtUltimaConfigAtualizada = "S"
                        End If
                    Next i
                    ' Only a description change adds or edits history. If a row ending today
                    ' exists, it is updated in place. If the grid has rows but none ends today, a
                    ' new period is appended. If the grid is empty, a first period is added.
                    If Inseriu Then
                        If dtg0205.Rows.Count > 0 Then
                            ' 29/01/2024 Se ja existe registro com a data de hoje, altera a descricao atual que esta na tabela
                            If DtUltimaConfigAtualizada = "S" Then
                                SQL = "UPDATE   R0205 "
                                SQL &= " SET DESCRICAO = " & aspas(Descricao) & ","
                                SQL &= " DESCRICAO_ANT = " & aspas(DescricaoAntiga)
                                ' The UPDATE is keyed on the last grid row's Mes, Ano, COD_ITEM,
                                ' DT_INI and DT_FIM. For the row ending today to be the one
                                ' changed, it must therefore be the last row in the grid.
                                SQL &= " WHERE Mes = " & Funcoes.aspas(dtg0205.Rows(dtg0205.Rows.Count - 1).Cells("Mes").Value.ToString.Trim)
                                SQL &= " AND Ano = " & Funcoes.aspas(dtg0205.Rows(dtg0205.Rows.Count - 1).Cells("Ano").Value.ToString.Trim)
                                SQL &= " AND COD_ITEM = " & Funcoes.aspas(dtg0205.Rows(dtg0205.Rows.Count - 1).Cells("COD_ITEM").Value.ToString.Trim)
                                SQL &= " AND DT_INI = " & Funcoes.SQLDate(dtg0205.Rows(dtg0205.Rows.Count - 1).Cells("DT_INI").Value.ToString.Trim, "S", "Date")
                                SQL &= " AND DT_FIM = " & Funcoes.SQLDate(dtg0205.Rows(dtg0205.Rows.Count - 1).Cells("DT_FIM").Value.ToString.Trim, "S", "Date")
                            Else
                                ' New period row: COD_ITEM_ANT blank, DESCRICAO the new
                                ' description, DESCRICAO_ANT the description read before the
                                ' update, and DT_FIM today.
                                SQL = "INSERT R0205 ( Ano,"
                                SQL &= " Mes,"
                                SQL &= " CaixaEntrada,"
                                SQL &= " COD_ITEM,"
                                SQL &= " COD_ITEM_ANT,"
                                SQL &= " DESCRICAO,"
                                SQL &= " DESCRICAO_ANT,"
                                SQL &= " DT_INI,"
                                SQL &= " DT_FIM "
                                SQL &= ") VALUES ("
                                SQL &= Funcoes.aspas(Now.Year) & ","
                                SQL &= Funcoes.aspas(Now.Month) & ","
                                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                                SQL &= Funcoes.aspas(Produto) & ","
                                SQL &= Funcoes.aspas("") & ","
                                SQL &= Funcoes.aspas(Descricao) & ","
                                SQL &= Funcoes.aspas(DescricaoAntiga) & ","
                                If dtg0205.Rows.Count > 0 Then
                                    ' When the last grid row records a previous description, the
                                    ' new period starts the day after that row's DT_FIM, so the
                                    ' periods follow without a gap. Otherwise the period starts at
                                    ' the stored creation date. Example: a last row ending on day
                                    ' D gives DT_INI = D+1.
                                    If Convert.ToString(dtg0205.Rows(dtg0205.Rows.Count - 1).Cells("DESCRICAO_ANT").Value).Trim <> "" Then
                                        Dim DtdtFinalantigo As Date
                                        ' The DT_FIM cell text is converted to Date by the
                                        ' assignment, and then one day is added.
                                        DtdtFinalantigo = dtg0205.Rows(dtg0205.Rows.Count - 1).Cells("DT_FIM").Value.ToString.Trim
                                        SQL &= Funcoes.SQLDate(DtdtFinalantigo.Date.AddDays(1), "S", "Date") & ","
                                    Else
                                        SQL &= Funcoes.SQLDate(DataCriacaoAntera, "S", "Date") & ","
                                    End If
                                End If
                                SQL &= Funcoes.SQLDate(Now.Date, "S", "Date")
                                SQL &= ")"
                            End If
                        Else
                            ' Empty grid: the first history row runs to today. It starts at the
                            ' stored creation date, or at the fixed fallback date when no creation
                            ' date was read.
                            SQL = "INSERT R0205 ( Ano,"
                            SQL &= " Mes,"
                            SQL &= " CaixaEntrada,"
                            SQL &= " COD_ITEM,"
                            SQL &= " COD_ITEM_ANT,"
                            SQL &= " DESCRICAO,"
                            SQL &= " DESCRICAO_ANT,"
                            SQL &= " DT_INI,"
                            SQL &= " DT_FIM "
                            SQL &= ") VALUES ("
                            SQL &= Funcoes.aspas(Now.Year) & ","
                            SQL &= Funcoes.aspas(Now.Month) & ","
                            SQL &= Funcoes.aspas(CaixaEntrada) & ","
                            SQL &= Funcoes.aspas(Produto) & ","
                            SQL &= Funcoes.aspas("") & ","
                            SQL &= Funcoes.aspas(Descricao) & ","
                            SQL &= Funcoes.aspas(DescricaoAntiga) & ","
                            If DataCriacaoAntera.Trim <> "" Then
                                SQL &= Funcoes.SQLDate(DataCriacaoAntera, "S", "Date") & ","
                            Else
                                SQL &= Funcoes.aspas("2010-01-01") & ","
                            End If
                            SQL &= Funcoes.SQLDate(Now.Date, "S", "Date")
                            SQL &= ")"
                        End If

                        ' Executes whichever of the three statements was built above; nothing runs
                        ' when Inseriu is False.
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    End If

                End If

                ' The component list is replaced in the same way as the barcodes. All
                ' ProdutosAtomicos rows of the product are deleted, with no cnpjcpfMandatorio
                ' filter, and each grid row with a non-blank COD_ITEM_ATOMICO is inserted with its
                ' QTD_CONTIDA.
                If Not dtgProdutosAtomicos Is Nothing Then

                    SQL = "DELETE ProdutosAtomicos"
                    SQL &= " where Produto = " & aspas(Produto)

                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                    For i = 0 To dtgProdutosAtomicos.Rows.Count - 1

                        If dtgProdutosAtomicos.Rows(i).Cells("COD_ITEM_ATOMICO").Value Is Nothing Then Continue For
                        If dtgProdutosAtomicos.Rows(i).Cells("COD_ITEM_ATOMICO").Value.ToString.Trim.Length = 0 Then Continue For

                        SQL = "INSERT ProdutosAtomicos ("
                        SQL &= " Produto,"
                        SQL &= " COD_ITEM_ATOMICO,"
                        SQL &= " QTD_CONTIDA "
                        SQL &= ") VALUES ("
                        SQL &= aspas(Produto) & ","
                        SQL &= aspas(dtgProdutosAtomicos.Rows(i).Cells("COD_ITEM_ATOMICO").Value.ToString.Trim) & ","
                        ' QTD_CONTIDA is read with .Value.ToString, so every kept row needs a
                        ' quantity.
                        SQL &= SQLDecimal(dtgProdutosAtomicos.Rows(i).Cells("QTD_CONTIDA").Value.ToString.Trim)
                        SQL &= ")"

                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    Next i

                End If

                ' PRD = "S" jumps straight to FazerCommit, skipping the ProdutoReferencialSPED
                ' reset and both tax sections. The jump is reachable only when Acao is not "W". A
                ' "W" save with PRD = "S" still falls through, but the tax sections below skip it
                ' because they require PRD = "N".
                If PRD = "S" Then
                    GoTo FazerCommit
                End If
            End If

            ' Web saves with PRD = "N" blank ProdutoReferencialSPED. This is the only write to
            ' Produtos on the "W" path.
            If Acao = "W" And PRD = "N" Then
                SQL = "UPDATE Produtos SET "
                SQL &= " ProdutoReferencialSPED = ''"
                SQL &= " WHERE cnpjcpfMandatorio = " & aspas("99999999999999")
                SQL &= " AND Produto = " & aspas(Produto)

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End If

            'Salva Produtos Federais
            '**********************************
            If IsDate(VigenciaInicio) And PRD = "N" Then

                Dim MenssagemVigenciaProdutosFederais As String

                MenssagemVigenciaProdutosFederais = ""

                ' Overlap check for federal taxes, run only when VigenciaInicio parses as a date.
                ' Every stored row valid on the server's current date whose start differs from the
                ' new start is listed, and a non-empty list aborts the save. Example: a stored
                ' period valid today that starts on another day blocks the save. A stored period
                ' with the same start does not, because it is replaced below. Periods not valid
                ' today are not checked.
                SQL = "select VigenciaInicio, VigenciaFinal"
                SQL &= " from ProdutosFederal (NOLOCK)"
                SQL &= " WHERE cnpjcpfMandatorio = " & aspas("99999999999999")
                SQL &= " AND Produto = " & aspas(Produto)
                SQL &= " AND GETDATE() BETWEEN VigenciaInicio AND VigenciaFinal"
                SQL &= Funcoes.AjustaAtividade(IndAtiv, "ProdutosFederal")

                cmd.CommandText = SQL
                RS = cmd.ExecuteReader()
                Do While RS.Read
                    ' Both dates are formatted as yyyy/MM/dd before comparing, so only the
                    ' calendar day counts, not the time.
                    If Format(CDate(RS("VigenciaInicio")), "yyyy/MM/dd") <> Format(CDate(VigenciaInicio), "yyyy/MM/dd") Then

                        MenssagemVigenciaProdutosFederais = MenssagemVigenciaProdutosFederais &
                            "Vigencia Inicial: " & Format(CDate(RS("VigenciaInicio")), "dd/MM/yyyy") & " - " &
                            "Final: " & Format(CDate(RS("VigenciaFinal")), "dd/MM/yyyy") & "|"
                    End If
                Loop
                RS.Close()

                ' The list separates entries with "|", so a single conflict already makes it
                ' non-empty.
                If Trim(MenssagemVigenciaProdutosFederais).Length <> 0 Then
                    ' This exception goes to the general catch. That catch rolls back everything
                    ' written so far, including the product row, and prefixes the message.
                    Throw New Exception("Produto possui Ja Salvo na Tabela de Impostos Federais, outras Vigência que se Sobrepõe a Vigência que Esta sendo Inserida/Alterada: Ja Exitentes -> " & MenssagemVigenciaProdutosFederais)
                End If

                ' The row with the same start date is deleted first, so the insert below replaces
                ' it instead of duplicating it.
                SQL = "DELETE ProdutosFederal"
                SQL &= " WHERE cnpjcpfMandatorio = " & aspas("99999999999999")
                SQL &= " AND Produto = " & aspas(Produto)
                SQL &= " AND VigenciaInicio = " & aspas(Format(CDate(VigenciaInicio), "yyyy/MM/dd"))
                SQL &= Funcoes.AjustaAtividade(IndAtiv, "ProdutosFederal")

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                ' The insert happens only when VigenciaFinal is also a valid date. Otherwise the
                ' period starting at VigenciaInicio is removed and nothing takes its place.
                If IsDate(VigenciaFinal) Then
                    SQL = "INSERT ProdutosFederal ("
                    SQL &= "IndAtivProd,"
                    SQL &= "cnpjcpfMandatorio,"
                    SQL &= "Produto,"
                    SQL &= "VigenciaInicio,"
                    SQL &= "VigenciaFinal,"
                    SQL &= "CSTIpi,"
                    SQL &= "IPI,"
                    SQL &= "cEnq,"
                    SQL &= "ValorIPIPauta,"
                    SQL &= "IndicadorApuracaoIPI,"
                    SQL &= "LeiIPI,"
                    SQL &= "CSTPis,"
                    SQL &= "CSTPisSaida,"
                    SQL &= "LRealPISAliq,"
                    SQL &= "LRealPISAliqSaida,"
                    SQL &= "LRealPISValor,"
                    SQL &= "LRealPISMonofasico,"
                    SQL &= "LPresPISAliq,"
                    SQL &= "LPresPISValor,"
                    SQL &= "LPresPISMonofasico,"
                    SQL &= "LeiPIS,"
                    SQL &= "NatRecPIS,"
                    SQL &= "NatRecPIS0,"
                    SQL &= "CSTCofins,"
                    SQL &= "CSTCofinsSaida,"
                    SQL &= "LRealCOFINSAliq,"
                    SQL &= "LRealCOFINSAliqSaida,"
                    SQL &= "LRealCOFINSValor,"
                    SQL &= "LRealCOFINSMonofasico,"
                    SQL &= "LPresCOFINSAliq,"
                    SQL &= "LPresCOFINSValor,"
                    SQL &= "LPresCOFINSMonofasico,"
                    SQL &= "LeiCOFINS,"
                    SQL &= "NatRecCOFINS,"
                    SQL &= "NatRecCOFINS0,"
                    SQL &= "UnidPISCofins,"
                    SQL &= "ICMSPauta,"
                    SQL &= "ValorICMSPauta,"
                    SQL &= "LeiICMSPauta,"
                    SQL &= "CSTPisLP,"
                    SQL &= "CSTPisSaidaLP,"
                    SQL &= "CSTCofinsLP,"
                    SQL &= "CSTCofinsSaidaLP"
                    SQL &= ") VALUES ("
                    ' The values follow the column list one to one. A new column needs its value
                    ' at the same position, with numbers through SQLDecimal and text through
                    ' aspas.
                    SQL &= aspas(IndAtiv) & ","
                    SQL &= aspas("99999999999999") & ","
                    SQL &= aspas(Produto) & ","
                    SQL &= aspas(Format(CDate(VigenciaInicio), "yyyy/MM/dd")) & ","
                    SQL &= aspas(Format(CDate(VigenciaFinal), "yyyy/MM/dd")) & ","
                    SQL &= aspas(CSTIpi) & ","
                    SQL &= SQLDecimal(IPI) & ","
                    SQL &= aspas(cEnq) & ","
                    SQL &= SQLDecimal(ValorIPIPauta) & ","
                    SQL &= aspas(IndicadorApuracaoIPI) & ","
                    SQL &= aspas(LeiIPI) & ","
                    SQL &= aspas(CSTPis) & ","
                    SQL &= aspas(CSTPisSaida) & ","
                    SQL &= SQLDecimal(LRealPISAliq) & ","
                    SQL &= SQLDecimal(LRealPISAliqSaida) & ","
                    SQL &= SQLDecimal(LRealPISValor) & ","
                    SQL &= SQLDecimal(LRealPISMonofasico) & ","
                    SQL &= SQLDecimal(LPresPISAliq) & ","
                    SQL &= SQLDecimal(LPresPISValor) & ","
                    SQL &= SQLDecimal(LPresPISMonofasico) & ","
                    SQL &= aspas(LeiPIS) & ","
                    SQL &= aspas(NatRecPIS) & ","
                    SQL &= aspas(NatRecPIS0) & ","
                    SQL &= aspas(CSTCofins) & ","
                    SQL &= aspas(CSTCofinsSaida) & ","
                    SQL &= SQLDecimal(LRealCOFINSAliq) & ","
                    SQL &= SQLDecimal(LRealCOFINSAliqSaida) & ","
                    SQL &= SQLDecimal(LRealCOFINSValor) & ","
                    SQL &= SQLDecimal(LRealCOFINSMonofasico) & ","
                    SQL &= SQLDecimal(LPresCOFINSAliq) & ","
                    SQL &= SQLDecimal(LPresCOFINSValor) & ","
                    SQL &= SQLDecimal(LPresCOFINSMonofasico) & ","
                    SQL &= aspas(LeiCOFINS) & ","
                    SQL &= aspas(NatRecCOFINS) & ","
                    SQL &= aspas(NatRecCOFINS0) & ","
                    SQL &= aspas(UnidPISCofins) & ","
                    SQL &= SQLDecimal(ICMSPauta) & ","
                    SQL &= SQLDecimal(ValorICMSPauta) & ","
                    SQL &= aspas(LeiICMSPauta) & ","
                    SQL &= aspas(CSTPisLP) & ","
                    SQL &= aspas(CSTPisSaidaLP) & ","
                    SQL &= aspas(CSTCofinsLP) & ","
                    SQL &= aspas(CSTCofinsSaidaLP) & ")"
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                End If

            End If

            'Salva Produtos Estaduais
            '**********************************
            If Not DataGridView2 Is Nothing Then

                ' State taxes. All grid rows are checked for overlap before anything is deleted,
                ' so a conflict in any UF stops the save before ProdutosSefaz changes. Rows with a
                ' null UF are skipped in all three loops.
                If DataGridView2.Rows.Count <> 0 And PRD = "N" Then
                    Dim MenssagemVigenciaProdutosSefaz As String
                    MenssagemVigenciaProdutosSefaz = ""
                    For i = 0 To DataGridView2.Rows.Count - 1
                        If DataGridView2.Rows(i).Cells("UF").Value Is Nothing Then Continue For
                        SQL = "select VigenciaInicio, VigenciaFinal, UF"
                        SQL &= " from ProdutosSefaz (NOLOCK)"
                        SQL &= " WHERE cnpjcpfMandatorio = " & aspas("99999999999999")
                        SQL &= " AND Produto = " & aspas(Produto)
                        ' For each UF, stored rows valid today whose start differs from the grid
                        ' row's VigenciaInicio are collected, together with the UF, into one
                        ' message.
                        SQL &= " AND UF = " & aspas(DataGridView2.Rows(i).Cells("UF").Value.ToString.Trim)
                        SQL &= " AND GETDATE() BETWEEN VigenciaInicio AND VigenciaFinal"
                        SQL &= Funcoes.AjustaAtividade(IndAtiv, "ProdutosSefaz")

                        cmd.CommandText = SQL
                        RS = cmd.ExecuteReader()
                        Do While RS.Read
                            If Format(CDate(RS("VigenciaInicio")), "yyyy/MM/dd") <> Format(CDate(DataGridView2.Rows(i).Cells("VigenciaInicio").Value.ToString.Trim), "yyyy/MM/dd") Then

                                MenssagemVigenciaProdutosSefaz = MenssagemVigenciaProdutosSefaz &
                                    "UF: " & RS("UF").ToString.Trim & " - " &
                                    "Vigencia Inicial: " & Format(CDate(RS("VigenciaInicio")), "dd/MM/yyyy") & " - " &
                                    "Final: " & Format(CDate(RS("VigenciaFinal")), "dd/MM/yyyy") & "|"
                            End If
                        Loop
                        RS.Close()
                    Next i
                    ' One exception reports the conflicts from every UF at once. Like the federal
                    ' one, it ends in rollback through the general catch.
                    If Trim(MenssagemVigenciaProdutosSefaz).Length <> 0 Then
                        Throw New Exception("Produto possui Ja Salvo na Tabela de Impostos Federais, outras Vigência que se Sobrepõe a Vigência que Esta sendo Inserida/Alterada: Ja Exitentes -> " & MenssagemVigenciaProdutosSefaz)
                    End If

                    For i = 0 To DataGridView2.Rows.Count - 1

                        If DataGridView2.Rows(i).Cells("UF").Value Is Nothing Then Continue For

                        ' Outside "W", every stored row of the product for that UF is deleted,
                        ' whatever its period. A "W" save deletes only the row with the same
                        ' VigenciaInicio, keeping that UF's other periods.
                        SQL = "DELETE ProdutosSefaz"
                        SQL &= " WHERE cnpjcpfMandatorio = " & aspas("99999999999999")
                        SQL &= " AND Produto = " & aspas(Produto)
                        SQL &= " AND UF = " & aspas(DataGridView2.Rows(i).Cells("UF").Value.ToString.Trim)
                        SQL &= Funcoes.AjustaAtividade(IndAtiv, "ProdutosSefaz")
                        If Acao = "W" Then
                            'Se Estiver Alterando via WEB
                            SQL &= " and VigenciaInicio = " & aspas(Format(CDate(DataGridView2.Rows(i).Cells("VigenciaInicio").Value.ToString.Trim), "yyyy/MM/dd"))
                        End If
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    Next i

                    ' The inserts run only after all deletes. If the grid has two rows for one UF,
                    ' both are therefore inserted, rather than the second delete removing the
                    ' first insert.
                    For i = 0 To DataGridView2.Rows.Count - 1

                        If DataGridView2.Rows(i).Cells("UF").Value Is Nothing Then Continue For

                        ' The column list and the VALUES list below are built under the same
                        ' conditions and in the same order. Changing one without the other
                        ' misaligns every value that follows.
                        SQL = "INSERT ProdutosSefaz ("
                        SQL &= "IndAtivProd,"
                        SQL &= "cnpjcpfMandatorio,"
                        SQL &= "Produto,"
                        SQL &= "UF,"
                        SQL &= "VigenciaInicio,"
                        SQL &= "VigenciaFinal,"
                        SQL &= "CreditoOutorgado,"
                        SQL &= "CSTInd,"
                        SQL &= "ICMSAliqOpeInt,"
                        SQL &= "ICMSAliqOpeIntFCP,"
                        SQL &= "ICMSReducOpeInt,"
                        SQL &= "ICMSAliqFinalOpeInt,"
                        SQL &= "IVAOpeInt,"
                        SQL &= "ICMSValorPautaOpeInt,"
                        SQL &= "LeiICMSOpetInt,"
                        SQL &= "IVAAjustado,"
                        SQL &= "IVAAjustadoImp,"
                        SQL &= "Artigo,"
                        SQL &= "LeiICMSOpetIntFCP,"
                        SQL &= "CSTVar,"
                        SQL &= "ICMSAliqOpeIntVar,"
                        SQL &= "ICMSAliqOpeIntFCPVar,"
                        SQL &= "ICMSReducOpeIntVar,"
                        SQL &= "ICMSAliqFinalOpeIntVar,"
                        SQL &= "IVAOpeIntVar,"
                        SQL &= "ICMSValorPautaOpeIntVar,"
                        SQL &= "LeiICMSOpetIntVar,"
                        SQL &= "IVAAjustadoVar,"
                        SQL &= "IVAAjustadoImpVar,"
                        SQL &= "ArtigoVar,"
                        SQL &= "LeiICMSOpetIntFCPVar,"
                        SQL &= "CST,"
                        SQL &= "ICMSAliqOpeIntAtc,"
                        SQL &= "ICMSAliqOpeIntFCPAtc,"
                        SQL &= "ICMSReducOpeIntAtc,"
                        SQL &= "ICMSAliqFinalOpeIntAtc,"
                        SQL &= "IVAOpeIntAtc,"
                        SQL &= "ICMSValorPautaOpeIntAtc,"
                        SQL &= "LeiICMSOpetIntAtc,"
                        SQL &= "IVAAjustadoAtc,"
                        SQL &= "IVAAjustadoImpAtc,"
                        SQL &= "ArtigoAtc,"
                        SQL &= "LeiICMSOpetIntFCPAtc,"
                        SQL &= "ICMSAliqConfaz,"
                        SQL &= "IVAConfaz,"
                        SQL &= "LeiICMSConfaz,"
                        ' Inside this block PRD is already "N", so this test is true exactly when
                        ' Acao is not "W". Web saves leave the entry-benefit and inter-state
                        ' reduction columns out of the insert.
                        If Not (Acao = "W" And PRD = "N") Then
                            SQL &= "CSTBenefEspEntradaInd,"
                            SQL &= "AliqBenefEspEntradaInd,"
                            SQL &= "LeiBenefEspEntradaInd,"
                            SQL &= "CSTBenefEspEntradaAtc,"
                            SQL &= "AliqBenefEspEntradaAtc,"
                            SQL &= "LeiBenefEspEntradaAtc,"
                            SQL &= "ICMSReducOpeInterAliq1,"
                            SQL &= "ICMSReducOpeInterReduc1,"
                            SQL &= "ICMSReducOpeInterAliq2,"
                            SQL &= "ICMSReducOpeInterReduc2,"
                            SQL &= "ICMSReducOpeInterAliq3,"
                            SQL &= "ICMSReducOpeInterReduc3,"
                            SQL &= "ICMSReducOpeInterAliq4,"
                            SQL &= "ICMSReducOpeInterReduc4,"
                            SQL &= "ICMSReducOpeInterAliq5,"
                            SQL &= "ICMSReducOpeInterReduc5,"
                            SQL &= "ICMSReducOpeInterAliq6,"
                            SQL &= "ICMSReducOpeInterReduc6,"
                        End If
                        SQL &= "SaidaCST,"
                        SQL &= "SaidaCSTECF,"
                        SQL &= "CEST,"
                        SQL &= "SaidaICMSAliq,"
                        SQL &= "SaidaICMSAliqFCP,"
                        SQL &= "SaidaICMSAliqReducao,"
                        SQL &= "SaidaICMSAliqECF,"
                        SQL &= "SaidaLeiICMSFCP,"
                        SQL &= "SaidaLeiICMS"
                        ' Each of the six optional columns is written only when the grid has a
                        ' column with that name, so grids without them still produce a matching
                        ' insert.
                        If DataGridView2.Columns.Contains("ICMSReducOpeInterEst") Then
                            SQL &= ",ICMSReducOpeInterEst"
                        End If
                        If DataGridView2.Columns.Contains("ICMSAliqOpeInterEst") Then
                            SQL &= ",ICMSAliqOpeInterEst"
                        End If
                        If DataGridView2.Columns.Contains("LeiICMSOpeInterEst") Then
                            SQL &= ",LeiICMSOpeInterEst"
                        End If
                        If DataGridView2.Columns.Contains("SaidaICMSAliqConsFinalReducao") Then
                            SQL &= ",SaidaICMSAliqConsFinalReducao"
                        End If
                        If DataGridView2.Columns.Contains("ICMSValorPautaOpeIntInterEst") Then
                            SQL &= ",ICMSValorPautaOpeIntInterEst"
                        End If
                        If DataGridView2.Columns.Contains("ArtigoCreditoOutorgado") Then
                            SQL &= ",ArtigoCreditoOutorgado"
                        End If
                        ' flagFEEF and ICMSAliqEfetiva are always written, so every grid passed
                        ' here must carry both columns.
                        SQL &= ",flagFEEF"
                        SQL &= ",ICMSAliqEfetiva"
                        SQL &= ") VALUES ("
                        SQL &= aspas(IndAtiv) & ","
                        SQL &= aspas("99999999999999") & ","
                        SQL &= aspas(Produto) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("UF").Value.ToString.Trim) & ","
                        ' Both dates are parsed with CDate and formatted as yyyy/MM/dd, the same
                        ' form used by the overlap check and by the "W" delete.
                        SQL &= aspas(Format(CDate(DataGridView2.Rows(i).Cells("VigenciaInicio").Value.ToString.Trim), "yyyy/MM/dd")) & ","
                        SQL &= aspas(Format(CDate(DataGridView2.Rows(i).Cells("VigenciaFinal").Value.ToString.Trim), "yyyy/MM/dd")) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("CreditoOutorgado").Value.ToString.Trim) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("CSTInd").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSAliqOpeInt").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSAliqOpeIntFCP").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInt").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSAliqFinalOpeInt").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("IVAOpeInt").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSValorPautaOpeInt").Value.ToString.Trim) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("LeiICMSOpetInt").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("IVAAjustado").Value.ToString) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("IVAAjustadoImp").Value.ToString) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("Artigo").Value.ToString) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("LeiICMSOpetIntFCP").Value.ToString) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("CSTVar").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSAliqOpeIntVar").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSAliqOpeIntFCPVar").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeIntVar").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSAliqFinalOpeIntVar").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("IVAOpeIntVar").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSValorPautaOpeIntVar").Value.ToString.Trim) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("LeiICMSOpetIntVar").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("IVAAjustadoVar").Value.ToString) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("IVAAjustadoImpVar").Value.ToString) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("ArtigoVar").Value.ToString) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("LeiICMSOpetIntFCPVar").Value.ToString) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("CST").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSAliqOpeIntAtc").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSAliqOpeIntFCPAtc").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeIntAtc").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSAliqFinalOpeIntAtc").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("IVAOpeIntAtc").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSValorPautaOpeIntAtc").Value.ToString.Trim) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("LeiICMSOpetIntAtc").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("IVAAjustadoAtc").Value.ToString) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("IVAAjustadoImpAtc").Value.ToString) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("ArtigoAtc").Value.ToString) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("LeiICMSOpetIntFCPAtc").Value.ToString) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSAliqConfaz").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("IVAConfaz").Value.ToString.Trim) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("LeiICMSConfaz").Value.ToString.Trim) & ","
                        ' Uses the same condition as the column list above; the eighteen values
                        ' here match the eighteen columns there, in the same order.
                        If Not (Acao = "W" And PRD = "N") Then
                            SQL &= aspas(DataGridView2.Rows(i).Cells("CSTBenefEspEntradaInd").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("AliqBenefEspEntradaInd").Value.ToString.Trim) & ","
                            SQL &= aspas(DataGridView2.Rows(i).Cells("LeiBenefEspEntradaInd").Value.ToString.Trim) & ","
                            SQL &= aspas(DataGridView2.Rows(i).Cells("CSTBenefEspEntradaAtc").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("AliqBenefEspEntradaAtc").Value.ToString.Trim) & ","
                            SQL &= aspas(DataGridView2.Rows(i).Cells("LeiBenefEspEntradaAtc").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInterAliq1").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInterReduc1").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInterAliq2").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInterReduc2").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInterAliq3").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInterReduc3").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInterAliq4").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInterReduc4").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInterAliq5").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInterReduc5").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInterAliq6").Value.ToString.Trim) & ","
                            SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInterReduc6").Value.ToString.Trim) & ","
                        End If
                        SQL &= aspas(DataGridView2.Rows(i).Cells("SaidaCST").Value.ToString.Trim) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("SaidaCSTECF").Value.ToString.Trim) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("CEST").Value.ToString.Trim) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("SaidaICMSAliq").Value.ToString()) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("SaidaICMSAliqFCP").Value.ToString()) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("SaidaICMSAliqReducao").Value.ToString()) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("SaidaICMSAliqECF").Value.ToString()) & ","
                        SQL &= SQLDecimal(DataGridView2.Rows(i).Cells("SaidaLeiICMSFCP").Value.ToString()) & ","
                        SQL &= aspas(DataGridView2.Rows(i).Cells("SaidaLeiICMS").Value.ToString())
                        If DataGridView2.Columns.Contains("ICMSReducOpeInterEst") Then
                            SQL &= "," & SQLDecimal(DataGridView2.Rows(i).Cells("ICMSReducOpeInterEst").Value.ToString)
                        End If
                        If DataGridView2.Columns.Contains("ICMSAliqOpeInterEst") Then
                            SQL &= "," & SQLDecimal(DataGridView2.Rows(i).Cells("ICMSAliqOpeInterEst").Value.ToString)
                        End If
                        If DataGridView2.Columns.Contains("LeiICMSOpeInterEst") Then
                            SQL &= "," & aspas(DataGridView2.Rows(i).Cells("LeiICMSOpeInterEst").Value.ToString)
                        End If
                        If DataGridView2.Columns.Contains("SaidaICMSAliqConsFinalReducao") Then
                            SQL &= "," & SQLDecimal(DataGridView2.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value.ToString)
                        End If
                        If DataGridView2.Columns.Contains("ICMSValorPautaOpeIntInterEst") Then
                            SQL &= "," & SQLDecimal(DataGridView2.Rows(i).Cells("ICMSValorPautaOpeIntInterEst").Value.ToString)
                        End If
                        If DataGridView2.Columns.Contains("ArtigoCreditoOutorgado") Then
                            SQL &= "," & aspas(DataGridView2.Rows(i).Cells("ArtigoCreditoOutorgado").Value.ToString)
                        End If
                        SQL &= "," & aspas(DataGridView2.Rows(i).Cells("flagFEEF").Value.ToString)
                        SQL &= "," & SQLDecimal(DataGridView2.Rows(i).Cells("ICMSAliqEfetiva").Value.ToString.Trim)
                        SQL &= ")"

                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    Next i
                End If
            End If

' Reached both by the PRD = "S" jump and by falling through, so everything from here on runs on
' every path that has not thrown.
FazerCommit:

            ' In background mode with a source database name, this product's ProdutoEmitente rows
            ' are copied from that database. Rows whose cnpjcpfMandatorio, cnpjcpf and
            ' ProdutoEmitente already exist here are skipped, so running it again adds nothing
            ' twice.
            If Me.modoBackground And NomeDatabaseSPEDOrigem.Trim.Length > 0 Then
                SQL = "INSERT ProdutoEmitente ("
                SQL &= "cnpjcpf,"
                SQL &= "ProdutoEmitente,"
                SQL &= "cnpjcpfMandatorio,"
                SQL &= "Produto,"
                SQL &= "DataHoraRelacionamento,"
                SQL &= "UnidadeCompra,"
                SQL &= "FatorConvEstoque,"
                SQL &= "Usuario,"
                SQL &= "UsoNFEntrada,"
                SQL &= "Sinc)"
                SQL &= " SELECT"
                SQL &= " cnpjcpf,"
                SQL &= " ProdutoEmitente,"
                SQL &= " cnpjcpfMandatorio,"
                SQL &= " Produto,"
                SQL &= " DataHoraRelacionamento,"
                SQL &= " UnidadeCompra,"
                SQL &= " FatorConvEstoque,"
                SQL &= " Usuario,"
                SQL &= " UsoNFEntrada,"
                SQL &= " Sinc"
                ' Doubling "]" keeps a database name that contains "]" inside the bracketed
                ' identifier.
                SQL &= " FROM [" & NomeDatabaseSPEDOrigem.Trim.Replace("]", "]]") & "]..ProdutoEmitente o"
                SQL &= " WHERE o.Produto=" & aspas(Produto)
                SQL &= " AND NOT EXISTS ( SELECT 1 FROM ProdutoEmitente e"
                SQL &= " WHERE e.cnpjcpfMandatorio =   o.cnpjcpfMandatorio"
                SQL &= " AND   e.cnpjcpf           =   o.cnpjcpf"
                SQL &= " AND   e.ProdutoEmitente   =   o.ProdutoEmitente)"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End If

            'Log Produtos
            '***********************************
            Dim wgProdutoLOG As String
            ' Builds a pipe-separated summary of the saved state. Example: NaoSincBuffer "S", a
            ' blank CB and Desativado "S" produce "Salvo com Vinculo NCM/REF=Desvinculado", "Salvo
            ' com CB/EAN=<branco>" and "Desativado=S - " followed by the current date and time.
            wgProdutoLOG = ""
            wgProdutoLOG &= "Salvo com Vinculo NCM/REF=" & IIf(NaoSincBuffer = "S", "Desvinculado", "Vinculado")
            wgProdutoLOG &= " | " & "Salvo com ProdutoReferencialSPED=" & IIf(ProdutoReferencialSPED.Trim.Length = 0, "<branco>", ProdutoReferencialSPED.Trim)
            ' The NCM shown is Capitulo and ItemNCM joined after trimming, and it is "<branco>"
            ' only when both are blank.
            wgProdutoLOG &= " | " & "Salvo com NCM=" & IIf((Capitulo.Trim & ItemNCM.Trim).Length = 0, "<branco>", (Capitulo.Trim & ItemNCM.Trim))
            wgProdutoLOG &= " | " & "Salvo com CB/EAN=" & IIf(CB.Trim.Length = 0, "<branco>", CB.Trim)
            wgProdutoLOG &= " | " & "BloqueadoImpSPED=" & BloqueadoImpSPED.Trim
            wgProdutoLOG &= " | " & "Desativado=" & Desativado & IIf(Desativado = "S", " - " & Format(Now, "dd/MM/yyyy HH:mm"), "")
            wgProdutoLOG &= " | " & "TipoItem=" & TipoItem.Trim
            wgProdutoLOG &= " | " & "ContaContabil=" & contacontabil.Trim
            wgProdutoLOG &= " | " & "ContaContabilEntradas=" & contacontabilentradas.Trim
            wgProdutoLOG &= " | " & "Unidade=" & UnidadeComercial.Trim
            wgProdutoLOG &= " | " & "PRD=" & PRD
            If PrecisaAbrirSolicitacaoRevisaoProduto Then
                wgProdutoLOG &= " | Solicitacao CAT Aberta"
            Else
                wgProdutoLOG &= " | Solicitacao CAT Não Aberta"
            End If
            ' The log call receives the same cmd, which carries objTran, and runs before the
            ' commit.
            GravarLOGProduto(cmd, Produto, Descricao, MySettingsUsuarioLogin, wgProdutoLOG, Acao, False)

            'Exclusao dos Impostos de Produto Federal e Estadual
            '************************************************************
            If ProdutoReferencialSPED.Trim.Length = 0 And PRD = "S" And OrigemProcesso <> "Externa" Then
                ' With PRD = "S", a blank ProdutoReferencialSPED and an origin other than
                ' "Externa", the product's federal and state tax rows are deleted, limited by the
                ' AjustaAtividade clause for IndAtiv.
                SQL = "DELETE ProdutosFederal "
                SQL &= " WHERE cnpjcpfMandatorio = " & aspas("99999999999999")
                SQL &= " AND Produto = " & aspas(Produto)
                SQL &= Funcoes.AjustaAtividade(IndAtiv, "ProdutosFederal")
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                SQL = "DELETE ProdutosSefaz "
                SQL &= " WHERE cnpjcpfMandatorio = " & aspas("99999999999999")
                SQL &= " AND Produto = " & aspas(Produto)
                SQL &= Funcoes.AjustaAtividade(IndAtiv, "ProdutosSefaz")
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End If

            ' The revision request is made only for PRD = "S" with a buffer name given. Any error
            ' from it is rethrown as a plain Exception, which the general catch turns into a
            ' rollback.
            If PrecisaAbrirSolicitacaoRevisaoProduto And PRD = "S" Then
                If Not NomeBuffer.Trim.Length = 0 Then
                    Try
                        SalvarSolicitacaoProduto(NomeBuffer, Produto.Trim, TipoItem.Trim, CB.Trim, Descricao.Trim.Replace(vbLf, ""), Apelido.Trim.Replace(vbLf, ""), UnidadeEstoque.Trim, Capitulo.Trim & ItemNCM.Trim, StatusParaSolicitacao, MySettingsUsuarioLogin, FlagCombustivel, cProdANP)
                    Catch ex As Exception
                        Throw New Exception(ex.Message)
                    End Try
                End If
            End If

            ' The commit comes after the log, the tax deletes and the request, so a failure in any
            ' of them undoes the whole save.
            objTran.Commit()

            ' Runs after the commit, outside the transaction. Among PRD = "S" saves from origins
            ' other than "Externa", exactly one of two things happens: the tax delete above when
            ' ProdutoReferencialSPED is blank, or this sync otherwise.
            If PRD = "S" And Not ProdutoReferencialSPED.Trim.Length = 0 And Not OrigemProcesso = "Externa" Then
                Dim lbMensagem As Label
                Dim lbBarraProcessamento As ToolStripProgressBar
                Dim lbPercentual As ToolStripLabel

                ' Only lbMensagem is passed to SincronizaImpostos3; none of these controls is
                ' added to a form here.
                lbMensagem = New Label
                lbBarraProcessamento = New ToolStripProgressBar
                lbPercentual = New ToolStripLabel

                'Sincronizando os Impostos de Produto PRD com PRD=False
                SincronizaImpostos3(True, True, MySettingsUsuarioLogin, Me.modoBackground, "", Produto, lbMensagem)
            End If

        Catch excpt As OleDbException
            Dim msgErro As String

            ' Database errors are rolled back when the transaction still has a connection, then
            ' rethrown with a database prefix.
            msgErro = excpt.Message

            If Not objTran Is Nothing AndAlso Not objTran.Connection Is Nothing Then
                objTran.Rollback()
            End If
            Throw New Exception("Aviso do Banco de Dados: " & msgErro)
        Catch excpt As Exception
            Dim msgErro As String

            ' Every other error, including the overlap and request exceptions above, is handled
            ' the same way with a different prefix.
            msgErro = excpt.Message

            If Not objTran Is Nothing AndAlso Not objTran.Connection Is Nothing Then
                objTran.Rollback()
            End If
            Throw New Exception("Mensagem do Processamento: " & msgErro)
        Finally
            ' The connection is closed on every exit, success or failure, so each call opens it
            ' again at the start.
            If DB.State = ConnectionState.Open Then

                DB.Close()
            End If
        End Try

    End Sub

End Class

' Stages grid rows in Produtos_ImpExp, lists product codes that lack tax records, and loads a
' filtered product query into a grid. All three methods share the class-level DB connection, the
' cmd command and the SQL string, and each call overwrites them. Each method points DB at
' ConnectionStringSPED, opens it only when it is closed, and closes it again at the end.
' GravaImportacaoPre copies each grid row into the class's product fields and then asks
' MontaStringINSERTProdutos for the INSERT text. PopulaGridProduto picks one filter branch from
' its flags, fills the class DataSet and binds the grid to it.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports System.Linq

Partial Public Class Produtos

#Region "Declarações"



#End Region

    ''' <summary>
    ''' Returns True only after every grid row has been inserted. Any exception shows a message box
    ''' and returns False, and rows already inserted before the failure stay in Produtos_ImpExp,
    ''' since no transaction is opened here.
    ''' </summary>
    Function GravaImportacaoPre(ByRef DataGridView1 As DataGridView, ByRef ProgressBar1 As ToolStripProgressBar, _
                             ByRef lblUltimoRegistro As ToolStripStatusLabel, _
                             ByVal Origem As String) As Boolean
        Dim i As Integer
        ' Set False first so that every exit through a Catch block returns False.
        GravaImportacaoPre = False
        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()

            With DataGridView1
                ProgressBar1.Minimum = 0
                ProgressBar1.Value = 0
                ' The maximum equals the row count, so the bar is full after the last row. With
                ' zero rows the loop is skipped and the function returns True after only emptying
                ' the table.
                ProgressBar1.Maximum = .Rows.Count
                ProgressBar1.Visible = True
                lblUltimoRegistro.Visible = True

                ' Empties the staging table first, so after a successful run it holds only this
                ' grid's rows.
                SQL = "DELETE Produtos_ImpExp"
                cmd.CommandText = (SQL)
                cmd.ExecuteNonQuery()

                For i = 0 To DataGridView1.Rows.Count - 1

                    ' A DBNull cell gives an empty string, but a cell whose Value is Nothing
                    ' throws, and the general Catch then ends the import.
                    Produto = LTrim(RTrim(DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim))
                    CB = DataGridView1.Rows(i).Cells("CB").Value.ToString.Trim
                    Apelido = DataGridView1.Rows(i).Cells("Apelido").Value.ToString.Trim
                    ValorRefVenda = Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("ValorRefVenda").Value.ToString.Trim)
                    QtdeUnitICMSValorPauta = Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("QtdeUnitICMSValorPauta").Value.ToString.Trim)
                    ProdutoRegistroSped = DataGridView1.Rows(i).Cells("ProdutoRegistroSped").Value.ToString.Trim
                    Descricao = DataGridView1.Rows(i).Cells("Descricao").Value.ToString.Trim.Replace(vbLf, "")
                    DescricaoFiscal = DataGridView1.Rows(i).Cells("DescricaoFiscal").Value.ToString.Trim.Replace(vbLf, "")
                    UnidadeEstoque = DataGridView1.Rows(i).Cells("UnidadeEstoque").Value.ToString.Trim
                    UnidadeComercial = DataGridView1.Rows(i).Cells("UnidadeComercial").Value.ToString.Trim
                    FatorConvComercial = Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("FatorConvComercial").Value.ToString.Trim)
                    TipoItem = DataGridView1.Rows(i).Cells("TipoItem").Value.ToString.Trim
                    GeneroItem = DataGridView1.Rows(i).Cells("GeneroItem").Value.ToString.Trim
                    ' Val reads only the leading number, so "12abc" gives 12, and both "" and
                    ' "abc" give 0.
                    CodigoServico = Val(DataGridView1.Rows(i).Cells("CodigoServico").Value.ToString.Trim)
                    CodigoServicoPrestados = Val(DataGridView1.Rows(i).Cells("CodigoServicoPrestados").Value.ToString.Trim)
                    OrigemMercadoria = DataGridView1.Rows(i).Cells("OrigemMercadoria").Value.ToString.Trim
                    ' The grid column ContaContabilSaidas is stored in the ContaContabil field.
                    ContaContabil = DataGridView1.Rows(i).Cells("ContaContabilSaidas").Value.ToString.Trim
                    ContaContabilEntradas = DataGridView1.Rows(i).Cells("ContaContabilEntradas").Value.ToString.Trim
                    EX_IPI = DataGridView1.Rows(i).Cells("EX_IPI").Value.ToString.Trim
                    Capitulo = DataGridView1.Rows(i).Cells("Capitulo").Value.ToString.Trim
                    ' The grid column Item is stored in ItemNCM.
                    ItemNCM = DataGridView1.Rows(i).Cells("Item").Value.ToString.Trim
                    MySettingsUsuarioLogin = MySettingsUsuarioLogin

                    IndicadorPropriedade = DataGridView1.Rows(i).Cells("IndicadorPropriedade").Value.ToString.Trim
                    CnpjCpfPropriedade = DataGridView1.Rows(i).Cells("CnpjCpfPropriedade").Value.ToString.Trim

                    ProdutoReferencialSPED = DataGridView1.Rows(i).Cells("ProdutoReferencialSPED").Value.ToString.Trim
                    FlagCombustivel = DataGridView1.Rows(i).Cells("FlagCombustivel").Value.ToString.Trim
                    BloqueadoImpSPED = DataGridView1.Rows(i).Cells("BloqueadoImpSPED").Value.ToString.Trim

                    ' Reset on each row, so a grid without this column stores an empty value
                    ' instead of the previous row's value.
                    cProdANP = ""
                    If DataGridView1.Columns.Contains("cProdANP") Then cProdANP = DataGridView1.Rows(i).Cells("cProdANP").Value.ToString.Trim

                    FormulacaoDireta = DataGridView1.Rows(i).Cells("FormulacaoDireta").Value.ToString.Trim

                    Desativado = DataGridView1.Rows(i).Cells("Desativado").Value.ToString.Trim

                    ProdutoEssencial = DataGridView1.Rows(i).Cells("ProdutoEssencial").Value.ToString.Trim
                    ' The grid column AssumirNCMProprio is stored in NaoSincBuffer.
                    NaoSincBuffer = DataGridView1.Rows(i).Cells("AssumirNCMProprio").Value.ToString.Trim
                    IgnorarDivergICMS = DataGridView1.Rows(i).Cells("IgnorarDivergICMS").Value.ToString.Trim
                    ArmazemSped = ""
                    If DataGridView1.Columns.Contains("ArmazemSped") Then ArmazemSped = DataGridView1.Rows(i).Cells("ArmazemSped").Value.ToString.Trim

                    ' Unlike cProdANP and ArmazemSped, these fields are not reset when their
                    ' column is missing, so they keep the value the class already held.
                    If DataGridView1.Columns.Contains("FlagGenerico") Then FlagGenerico = DataGridView1.Rows(i).Cells("FlagGenerico").Value.ToString.Trim
                    If DataGridView1.Columns.Contains("FlagControlaEstoque") Then FlagControlaEstoque = DataGridView1.Rows(i).Cells("FlagControlaEstoque").Value.ToString.Trim
                    If DataGridView1.Columns.Contains("Departamento") Then Departamento = DataGridView1.Rows(i).Cells("Departamento").Value.ToString.Trim
                    If DataGridView1.Columns.Contains("Setor") Then Setor = DataGridView1.Rows(i).Cells("Setor").Value.ToString.Trim
                    If DataGridView1.Columns.Contains("Grupo") Then Grupo = DataGridView1.Rows(i).Cells("Grupo").Value.ToString.Trim
                    If DataGridView1.Columns.Contains("SubGrupo") Then SubGrupo = DataGridView1.Rows(i).Cells("SubGrupo").Value.ToString.Trim
                    If DataGridView1.Columns.Contains("Familia") Then Familia = DataGridView1.Rows(i).Cells("Familia").Value.ToString.Trim

                    ' Runs the check for each row. Only when it returns True is
                    ' ProdutoInsumoConsumoCreditoICMS read; otherwise the field keeps its previous
                    ' value.
                    If Funcoes.VerificaProdutoInsumoConsumoCreditoICMS(ConnectionStringSPED, CaixaEntrada) Then
                        If DataGridView1.Columns.Contains("ProdutoInsumoConsumoCreditoICMS") Then ProdutoInsumoConsumoCreditoICMS = DataGridView1.Rows(i).Cells("ProdutoInsumoConsumoCreditoICMS").Value.ToString.Trim
                    End If

                    ' Every staged row is marked as not yet used and tagged with this method's
                    ' name as its origin.
                    FlagJaUsadoSPED = "N"
                    OrigemProcesso = "GravaImportacaoPre"

                    SQL = MontaStringINSERTProdutos("Produtos_ImpExp", True, TSPED)
                    cmd.CommandText = (SQL)
                    cmd.ExecuteNonQuery()
                    ProgressBar1.Value = ProgressBar1.Value + 1
                    ' Str adds a leading space to non-negative numbers, so row index 5 shows as
                    ' "Linha:  5". The index is zero-based.
                    lblUltimoRegistro.Text = "Ultimo Produto: " & DataGridView1.Rows(i).Cells("Produto").Value & "  - Linha: " & Str(i)
                    ' Lets the form repaint the bar and label during the loop. It also processes
                    ' any other pending UI input in the meantime.
                    Application.DoEvents()
                Next i

                ' Reached only when the loop finishes without an exception.
                GravaImportacaoPre = True

            End With

        Catch ex As OleDb.OleDbException
            ' Database errors and other errors differ only in the message prefix; both leave the
            ' result False.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Runs on success and on failure, so the connection is closed either way.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns the matching Produto codes joined by commas, for example "A,B", or "" when nothing
    ''' matches. There is no Try block, so errors reach the caller.
    ''' </summary>
    Function RetornaListaSemImpostos(SemImpFederal As Boolean, SemImpSefaz As Boolean, UF As String, SincPlanilha As Boolean) As String
        RetornaListaSemImpostos = ""
        DB.ConnectionString = ConnectionStringSPED
        If DB.State = ConnectionState.Closed Then DB.Open()

        ' The base filter keeps products of the fixed cnpjcpfMandatorio that are active (NULL
        ' counts as 'N') and have a reference code.
        SQL = "SELECT p.Produto"
        SQL += " FROM Produtos p (NOLOCK)"
        SQL += " WHERE p.cnpjcpfMandatorio = '99999999999999'"
        SQL += " and isnull(p.Desativado,'N') = 'N'"
        SQL += " and p.ProdutoReferencialSPED <> ''"
        ' Selects products with no ProdutosFederal row whose reference code has a matrix row on
        ' the linked server that is valid now. BETWEEN includes both VigenciaINicio and
        ' VigenciaFinal. vbTab serves only as whitespace.
        If SemImpFederal Then
            SQL += " and not exists (select 1 from ProdutosFederal f (nolock)"
            SQL += " where f.cnpjcpfMandatorio = p.cnpjcpfMandatorio"
            SQL += " and f.Produto = p.Produto"
            SQL += ")"

            SQL += " and exists (select 1 from BRANCO.LANROBEX.dbo.EFDMatrizProdutosFederal f (NOLOCK)"
            SQL += " where f.Produto = p.ProdutoReferencialSPED"
            SQL += " and" & vbTab & "GETDATE() between f.VigenciaINicio AND f.VigenciaFinal"
            SQL += ")"
        End If

        ' Applies the same test per state using UF. When both flags are set, both conditions are
        ' ANDed together.
        If SemImpSefaz Then
            SQL += " and not exists (select 1 from ProdutosSefaz f (nolock)"
            SQL += " where f.cnpjcpfMandatorio = p.cnpjcpfMandatorio"
            SQL += " and f.Produto = p.Produto"
            SQL += " and f.UF = " & Funcoes.aspas(UF)
            SQL += ")"

            SQL += " and exists (select 1 from BRANCO.LANROBEX.dbo.EFDMatrizProdutosSefaz s (NOLOCK)"
            SQL += " where s.Produto = p.ProdutoReferencialSPED"
            SQL += " and" & vbTab & "GETDATE() between s.VigenciaINicio AND s.VigenciaFinal"
            SQL += " and" & vbTab & "s.UF  = " & Funcoes.aspas(UF)
            SQL += ")"

        End If

        ' In T-SQL, AND binds tighter than OR, so this adds a separate alternative. Products
        ' created in the last day (GETDATE() - 1 subtracts one day) by a user matching "Via Plan1"
        ' are returned even when the filters above do not match.
        If SincPlanilha Then
            SQL += " OR p.DataCadastramento >= GETDATE() - 1"
            SQL += " AND p.UsuarioAlteracao like '%Via Plan1%'"
        End If
        cmd.CommandText = (SQL)
        RS = cmd.ExecuteReader()
        While RS.Read
            ' Each code is trimmed and followed by a comma.
            RetornaListaSemImpostos &= RS("Produto").ToString.Trim & ","
        End While
        RS.Close()
        ' Drops the trailing comma, so "A,B," becomes "A,B". An empty result stays "".
        If Not RetornaListaSemImpostos.Trim.Length = 0 Then RetornaListaSemImpostos = Mid(RetornaListaSemImpostos, 1, RetornaListaSemImpostos.Trim.Length - 1)


        If DB.State = ConnectionState.Open Then DB.Close()

    End Function

    ''' <summary>
    ''' Filter precedence: CBNaoNumerico wins, then PLUCBDuplicado. Otherwise the deactivation rule
    ''' applies together with the first true flag in the chain, and only when no flag is set do
    ''' FiltroProduto/OpcaoProduto and FiltroNCM apply. The result is filled into DataSet table
    ''' "Produtos" and bound to dtgProduto.
    ''' </summary>
    Sub PopulaGridProduto(ByRef dtgProduto As DataGridView, FiltroProduto As String, FiltroNCM As String, FiltroOrigemMercadoria As Boolean, SemRefImposto As Boolean, GerarStartUp As Boolean,
                          PLUdifSped As Boolean, SemImpFederal As Boolean, SemImpSefaz As Boolean, OpcaoProduto As String, SomenteDesativado As Boolean, CBNaoNumerico As Boolean,
                          SomenteEANSRelacionados As Boolean, FiltroCEST As Boolean, TipoDocumento As Boolean, GeneroItem As Boolean, IncluirDesativado As Boolean, EnabledIncluirDesativado As Boolean,
                          PLUCBDuplicado As Boolean, EANInvalido As Boolean, EANemBranco As Boolean, IndAtiv As String, SemContaContabil As Boolean, SemContaContabilEntradas As Boolean,
                          VincularCaixaEntradaProdutosCB As String, CaixaEntrada As String, CaixaEntradaUF As String)
        ' Removes the old columns so that the grid regenerates them from the new result.
        dtgProduto.Columns.Clear()

        DB.ConnectionString = ConnectionStringSPED
        If DB.State = ConnectionState.Closed Then DB.Open()

        ' Collects CB values shared by more than one product not blocked for SPED import. The temp
        ' table is dropped first, because a #table lives for the whole session and recreating it
        ' would fail.
        If PLUCBDuplicado Then
            cmd.CommandText = "IF OBJECT_ID('tempdb..#duplicado') IS NOT NULL DROP TABLE #duplicado"
            cmd.ExecuteNonQuery()
            SQL = "select CB into #duplicado from Produtos (NOLOCK)"
            SQL += " where isnull(CB, '') <> ''"
            SQL += " and isnull(BloqueadoImpSped, 'N') <> 'S'"
            SQL += " group by CB"
            SQL += " having count(*) > 1"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        End If


        SQL = "SELECT p.Produto,"

        SQL &= "p.CB,"

        ' The description is cut to 120 characters.
        SQL &= "Descricao = CONVERT(VARCHAR(120),p.Descricao),"

        SQL += "p.DataCriacao,"
        ' Three left joins resolve the names of the creating user, the altering user and the
        ' screen-altering user. A blank cpf never matches, so the row is kept with a NULL name.
        SQL += "IdentificacaoUsuarioCriacao=u.nome,"
        SQL += "p.UsuarioCriacao,"
        SQL += "p.DataCadastramento,"
        SQL += "IdentificacaoUsuarioAlteracao=u2.nome,"
        SQL += "p.UsuarioAlteracao,"
        SQL += "p.DataAlteracaoTela,"
        SQL += "IdentificacaoUsuarioAlteracaoTela=u3.nome,"
        SQL += "p.UsuarioAlteracaoTela,"
        SQL += "p.DataAlteracaoRoboImpostos,"
        SQL += "p.UnidadeEstoque,"
        SQL += "p.Capitulo,"
        SQL += "p.Item,"
        SQL += "p.TipoItem,"
        SQL += "p.Apelido"

        SQL += " FROM Produtos p (NOLOCK)"
        SQL += " left join [BRANCO].[LANROBEX].dbo.TORROREXUsuariosAdmin u with (NOLOCK) on (u.cpf=p.UsuarioCriacao) and len(rtrim(u.cpf))>0"
        SQL += " left join [BRANCO].[LANROBEX].dbo.TORROREXUsuariosAdmin u2 with (NOLOCK) on (u2.cpf=p.UsuarioAlteracao) and len(rtrim(u2.cpf))>0"
        SQL += " left join [BRANCO].[LANROBEX].dbo.TORROREXUsuariosAdmin u3 with (NOLOCK) on (u3.cpf=p.UsuarioAlteracaoTela) and len(rtrim(u3.cpf))>0"
        SQL += " WHERE p.cnpjcpfMandatorio = '99999999999999'"

        ' ISNUMERIC accepts forms such as "1E5", so the CHARINDEX 'E' and TRY_CONVERT bigint tests
        ' also catch those. This branch ignores the deactivation filter.
        If CBNaoNumerico Then
            SQL += " AND ("
            SQL += "    (ISNUMERIC(p.CB)       = 0 AND LEN(p.CB) <> 0)"
            SQL += " OR (ISNUMERIC(p.Produto)  = 0 AND LEN(p.Produto) <> 0)"
            SQL += " OR CHARINDEX('E',p.CB) <> 0"
            SQL += " OR CHARINDEX('E',p.Produto) <> 0"
            SQL += " OR TRY_CONVERT(bigint, p.Produto ) is   null OR TRY_CONVERT(bigint, p.CB ) is   null"
            SQL += " )"
        ElseIf PLUCBDuplicado Then
            SQL += "  and exists (select 1 from #duplicado d where d.CB = p.CB )"

        Else
            ' SomenteDesativado shows only deactivated products. Otherwise, if the include option
            ' is enabled but unchecked, deactivated products are hidden; if the option is
            ' disabled, no deactivation filter applies.
            If SomenteDesativado Then
                SQL += " and ISNULL(p.Desativado,'N') = 'S'"
            ElseIf EnabledIncluirDesativado Then
                If IncluirDesativado = False Then SQL += " and ISNULL(p.Desativado,'N') <> 'S'"
            End If

            ' Only the first true flag in this chain adds its condition. The EAN, CEST and origin
            ' branches reuse FiltroProduto as their value.
            If SemRefImposto Then
                SQL += " and ISNULL(p.ProdutoReferencialSPED,'') = ''"

            ElseIf SemContaContabil Then
                SQL += " and ISNULL(p.ContaContabil,'') = ''"

            ElseIf SemContaContabilEntradas Then
                SQL += " and ISNULL(p.ContaContabilEntradas,'') = ''"

            ElseIf GerarStartUp Then
                ' Startup candidates have no reference code, are not marked NaoSincBuffer and are
                ' active.
                SQL += " and ISNULL(p.ProdutoReferencialSPED,'') = ''"
                SQL += " and isnull(NaoSincBuffer,'N') <> 'S'"
                SQL += " and ISNULL(p.Desativado,'N') = 'N'"

            ElseIf PLUdifSped Then
                ' A NULL ProdutoRegistroSped becomes '', so it differs from every non-empty
                ' Produto.
                SQL += " and ISNULL(p.ProdutoRegistroSped,'') <> Produto"

            ElseIf SemImpFederal Then
                SQL += " and not exists (select 1 from ProdutosFederal f (nolock)"
                SQL += " where f.cnpjcpfMandatorio = p.cnpjcpfMandatorio"
                SQL += " and f.Produto = p.Produto"

                SQL += Funcoes.AjustaAtividade(IndAtiv, "f")

                SQL += ")"

            ElseIf SemImpSefaz Then
                SQL += " and not exists (select 1 from ProdutosSefaz f (nolock)"
                SQL += " where f.cnpjcpfMandatorio = p.cnpjcpfMandatorio"
                SQL += " and f.Produto = p.Produto"
                SQL += " and f.UF = " & Funcoes.aspas(CaixaEntradaUF)

                SQL += Funcoes.AjustaAtividade(IndAtiv, "f")

                SQL += ")"

            ElseIf SomenteEANSRelacionados Then
                ' Matches products that have a ProdutosCB entry with exactly this code. When
                ' VincularCaixaEntradaProdutosCB is "S", the entry must also belong to
                ' CaixaEntrada.
                SQL += " and exists ( select 1 from ProdutosCB b where b.Produto=p.produto and b.CB=" & Funcoes.aspas(FiltroProduto.Trim)

                If VincularCaixaEntradaProdutosCB = "S" Then
                    SQL += " and b.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                End If

                SQL += " )"

            ElseIf FiltroCEST Then
                ' Same as the EAN branch, but matches CEST in ProdutosSefaz.
                SQL += " and exists ( select 1 from ProdutosSefaz s where s.Produto=p.produto and s.CEST=" & Funcoes.aspas(FiltroProduto.Trim)

                If VincularCaixaEntradaProdutosCB = "S" Then
                    SQL += " and s.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                End If

                SQL += " )"

            ElseIf FiltroOrigemMercadoria Then
                SQL += " and ISNULL(p.OrigemMercadoria,'') = " & Funcoes.aspas(FiltroProduto)

            ElseIf TipoDocumento Then
                SQL += " and  len(p.TipoItem) = 0"

            ElseIf GeneroItem Then
                ' Compares GeneroItem with the first two characters of Capitulo, so Capitulo
                ' "8471" requires GeneroItem "84".
                SQL += " and  p.GeneroItem <> left(isnull(p.Capitulo,''),2)"

            ElseIf EANInvalido Then
                SQL += " and isnull(p.CB,'') <> '' "
                ' Flags codes whose last character, within the first 14, differs from the value
                ' that dbo.NovoCalculaDigitoEAN returns.
                SQL += " and dbo.NovoCalculaDigitoEAN(p.CB) <> right(rtrim(convert(varchar(14),p.CB)),1)"

            ElseIf EANemBranco Then
                SQL += " and isnull(p.CB,'') = '' "

            Else
                ' For "P", one code gives an equality test and several give an IN list, with blank
                ' entries skipped: "10, ,20" yields two entries, each quoted by Funcoes.aspas.
                If FiltroProduto.Trim.Length <> 0 Then
                    If OpcaoProduto = "P" Then
                        Dim Linhas As String()
                        Linhas = FiltroProduto.Trim.Split(",")
                        If Linhas.Count = 1 Then
                            SQL &= " and p.Produto = " & Funcoes.aspas(FiltroProduto.Trim)
                        Else
                            Dim Lista As String = ""
                            For i As Integer = 0 To Linhas.Count - 1
                                If Linhas(i).Trim.Length <> 0 Then
                                    Lista &= Funcoes.aspas(Linhas(i).Trim) & ","
                                End If
                            Next
                            If Lista.Trim.Length <> 0 Then
                                Lista = Mid(Lista, 1, Len(Lista) - 1)
                                SQL &= " and p.Produto IN (" & Lista & ")"
                            End If
                        End If
                    ElseIf OpcaoProduto = "A" Then
                        ' Quotes are doubled so that the text stays inside the LIKE literal.
                        SQL &= " and p.Apelido like '%" & FiltroProduto.Trim.Replace("'", "''") & "%'"
                    ElseIf OpcaoProduto = "D" Then
                        SQL &= " and p.Descricao like '%" & FiltroProduto.Trim.Replace("'", "''") & "%'"
                    ElseIf OpcaoProduto = "S" Then
                        SQL &= " and p.ProdutoRegistroSped = " & Funcoes.aspas(FiltroProduto.Trim)
                    ElseIf OpcaoProduto = "T" Then
                        SQL &= " and p.TipoItem = " & Funcoes.aspas(FiltroProduto.Trim)
                    ElseIf OpcaoProduto = "CCS" Then
                        SQL &= " and p.ContaContabil = " & Funcoes.aspas(FiltroProduto.Trim)
                    ElseIf OpcaoProduto = "CCE" Then
                        SQL &= " and p.ContaContabilEntradas = " & Funcoes.aspas(FiltroProduto.Trim)

                    Else
                        ' Any other option treats the text as a CB list: "789, 123" becomes in
                        ' ('789','123'), because commas turn into "','" and all spaces are
                        ' removed.
                        SQL &= " and p.CB in ('" & FiltroProduto.Replace("'", "''").Replace(",", "','").Replace(" ", "").Trim & "')"

                    End If
                End If
                If FiltroNCM.Trim.Length <> 0 Then
                    ' Prefix match on Capitulo followed by Item, so "8471" matches Capitulo "8471"
                    ' with Item "30".
                    SQL &= " and isnull(p.capitulo,'') + isnull(p.item,'') like '" & FiltroNCM.Trim.Replace("'", "''") & "%'"
                End If
            End If
        End If
        SQL += " order by p.Apelido"

        ' A CommandTimeout of 0 means the command waits with no time limit.
        cmd.CommandTimeout = 0
        cmd.CommandText = SQL
        Dim da As System.Data.OleDb.OleDbDataAdapter
        da = New System.Data.OleDb.OleDbDataAdapter
        da.SelectCommand = cmd
        ' If DataSet already holds a "Produtos" table, Fill adds these rows to it rather than
        ' replacing it.
        da.Fill(DataSet, "Produtos")
        dtgProduto.DataSource = DataSet
        dtgProduto.DataMember = "Produtos"

    End Sub

    Function PopulaGridProdutosRevisados(ByRef dgv As DataGridView, NomeDatabaseSPED As String) As Boolean

        dgv.Columns.Clear()

    End Function

End Class

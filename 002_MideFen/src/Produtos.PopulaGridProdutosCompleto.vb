' Builds and runs a product listing query that fills a grid with each product's registration data
' and the federal and state tax rows in force on a given date, then returns the SQL text. One
' SELECT reads Produtos. When requested, a second SELECT over the linked barcodes in ProdutosCB is
' added with UNION. Both halves share one column list so their columns line up, and both get the
' same filters on description initials, NCM chapter and item, activity and active status. The
' method relies on DB, cmd, DataSet, SQL and SomenteAtivos held outside it, opening DB before the
' query and closing it whenever the method ends.
Partial Public Class Produtos

    ''' <summary>
    ''' Errors are shown in a message box instead of being thrown, so the returned text is the
    ''' caller's only result. DataBase must be convertible by CDate under the current culture.
    ''' CaixaEntradaUF selects which state's ProdutosSefaz rows are joined.
    ''' </summary>
    Public Function PopulaGridProdutosCompleto(ByRef DataGridView1 As System.Windows.Forms.DataGridView _
                                             , ByVal DataBase As String _
                                             , ByVal CapituloNCM As String _
                                             , ByVal ItemNCM As String _
                                             , ByVal LikeInicio As String _
                                             , ByVal LikeFinal As String _
                                             , ByVal IncluirProdutosCB As Boolean _
                                             , ByVal IndAtiv As String _
                                             , ByVal CaixaEntradaUF As String _
                                             ) As String

        ' Stays empty unless the whole statement gets built; once it is built, the SQL text is
        ' returned even if the fill then fails.
        Dim retorno As String = ""

        Try

            ' Removing the previous columns lets the grid generate a fresh set from the result
            ' table bound below.
            DataGridView1.Columns.Clear()

            ' The connection is opened only when closed, so one already open is reused; the
            ' Finally block closes it in either case.
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' Doubling each apostrophe keeps the text valid inside the quoted LIKE pattern below,
            ' for example D'AGUA becomes D''AGUA.
            If LikeInicio IsNot Nothing Then LikeInicio = LikeInicio.Replace("'", "''")
            If LikeFinal IsNot Nothing Then LikeFinal = LikeFinal.Replace("'", "''")

            Dim SQLCB As String = ""

            ' Column list shared by both SELECTs of the UNION, so it must stay identical in both
            ' for the columns to match in count and order. It ends without a comma because FROM
            ' follows directly.
            Dim CamposComuns As String = ""

            ' In T-SQL '''' is a literal single apostrophe, so apostrophes in these text columns
            ' are shown as spaces; the alias keeps the original column name.
            CamposComuns &= "Apelido = replace(p.Apelido,'''',' '),"
            CamposComuns &= "Descricao = replace(p.Descricao,'''',' '),"
            CamposComuns &= "DescricaoFiscal = replace(p.DescricaoFiscal,'''',' '),"
            CamposComuns &= "UnidadeEstoque = replace(p.UnidadeEstoque,'''',' '),"
            CamposComuns &= "UnidadeComercial = replace(p.UnidadeComercial,'''',' '),"
            CamposComuns &= "p.FatorConvComercial,"
            CamposComuns &= "p.ValorRefVenda,"
            CamposComuns &= "p.QtdeUnitICMSValorPauta,"
            CamposComuns &= "p.TipoItem,"
            CamposComuns &= "p.GeneroItem,"
            CamposComuns &= "p.CodigoServico,"
            CamposComuns &= "p.CodigoServicoPrestados,"
            CamposComuns &= "p.OrigemMercadoria,"
            CamposComuns &= "p.ContaContabil,"
            CamposComuns &= "p.ContaContabilEntradas,"
            CamposComuns &= "p.EX_IPI,"
            CamposComuns &= "p.capitulo,"
            CamposComuns &= "p.item,"
            CamposComuns &= "p.ProdutoReferencialSPED,"
            CamposComuns &= "p.IndicadorPropriedade,"
            CamposComuns &= "p.CnpjCpfPropriedade,"
            CamposComuns &= "p.FlagCombustivel,"
            CamposComuns &= "p.BloqueadoImpSPED,"
            CamposComuns &= "p.cProdANP,"
            CamposComuns &= "p.FormulacaoDireta,"
            CamposComuns &= "p.ProdutoRegistroSped,"
            CamposComuns &= "p.Desativado,"
            CamposComuns &= "p.DataCriacao,"
            CamposComuns &= "p.UsuarioCriacao,"
            ' NCMItem is left joined, so products whose chapter and item have no NCMItem row get 0
            ' for these rates instead of NULL.
            CamposComuns &= "AliqIBPTNac = isnull(n.AliqIBPTNac,0),"
            CamposComuns &= "AliqIBPTImp = isnull(n.AliqIBPTImp,0),"
            ' A missing flag is shown as N.
            CamposComuns &= "FlagGenerico = isnull(p.FlagGenerico,'N'),"
            CamposComuns &= "FlagControlaEstoque= isnull(p.FlagControlaEstoque,'N'),"
            CamposComuns &= "p.Departamento,"
            CamposComuns &= "p.Setor,"
            CamposComuns &= "p.Grupo,"
            CamposComuns &= "p.SubGrupo,"
            CamposComuns &= "p.Familia,"

            ' Both f and s have VigenciaInicio and VigenciaFinal, so each pair gets distinct
            ' aliases to keep the result column names from clashing.
            CamposComuns &= "FederalVigenciaInicio	= f.VigenciaInicio,"
            CamposComuns &= "FederalVigenciaFinal	= f.VigenciaFinal,"
            CamposComuns &= "f.CSTIpi,"
            CamposComuns &= "f.IPI,"
            CamposComuns &= "f.IndicadorApuracaoIPI,"
            CamposComuns &= "f.LeiIPI,"
            CamposComuns &= "f.CSTPis,"
            CamposComuns &= "f.Cenq,"
            CamposComuns &= "f.LRealPISAliq,"
            CamposComuns &= "f.LRealPISValor,"
            CamposComuns &= "f.LRealPISMonofasico,"
            CamposComuns &= "f.LPresPISAliq,"
            CamposComuns &= "f.LPresPISValor,"
            CamposComuns &= "f.LPresPISMonofasico,"
            CamposComuns &= "f.LeiPIS,"
            CamposComuns &= "f.CSTCofins,"
            CamposComuns &= "f.LRealCOFINSAliq,"
            CamposComuns &= "f.LRealCOFINSValor,"
            CamposComuns &= "f.LRealCOFINSMonofasico,"
            CamposComuns &= "f.LPresCOFINSAliq,"
            CamposComuns &= "f.LPresCOFINSValor,"
            CamposComuns &= "f.LPresCOFINSMonofasico,"
            CamposComuns &= "f.LeiCOFINS,"
            CamposComuns &= "f.UnidPISCofins,"
            CamposComuns &= "f.ICMSPauta,"
            CamposComuns &= "f.ValorICMSPauta,"
            CamposComuns &= "f.LeiICMSPauta,"
            CamposComuns &= "f.NatRecPIS,"
            CamposComuns &= "f.NatRecCOFINS,"
            CamposComuns &= "f.NatRecPIS0,"
            CamposComuns &= "f.NatRecCOFINS0,"
            CamposComuns &= "f.CSTPisSaida,"
            CamposComuns &= "f.CSTCofinsSaida,"
            CamposComuns &= "f.LRealPISAliqSaida,"
            CamposComuns &= "f.LRealCOFINSAliqSaida,"
            CamposComuns &= "f.ValorIPIPauta,"
            CamposComuns &= "f.CSTPisLP,"
            CamposComuns &= "f.CSTPisSaidaLP,"
            CamposComuns &= "f.CSTCofinsLP,"
            CamposComuns &= "f.CSTCofinsSaidaLP,"

            ' These columns come from the ProdutosSefaz row of the single state given in
            ' CaixaEntradaUF, and are NULL when that state has no row in force.
            CamposComuns &= "s.UF,"
            CamposComuns &= "SefazVigenciaInicio = s.VigenciaInicio,"
            CamposComuns &= "SefazVigenciaFinal	=s.VigenciaFinal,"
            CamposComuns &= "[Flag FEEF]	= s.flagFEEF,"
            CamposComuns &= "ICMSAliqEfetiva = s.ICMSAliqEfetiva,"
            CamposComuns &= "s.CreditoOutorgado,"
            CamposComuns &= "s.CSTInd,"
            CamposComuns &= "s.ICMSAliqOpeInt,"
            CamposComuns &= "s.ICMSAliqOpeIntFCP,"
            CamposComuns &= "s.ICMSReducOpeInt,"
            CamposComuns &= "s.ICMSAliqFinalOpeInt,"
            CamposComuns &= "s.IVAOpeInt,"
            CamposComuns &= "s.ICMSValorPautaOpeInt,"
            CamposComuns &= "s.LeiICMSOpetInt,"
            CamposComuns &= "s.IVAAjustado,"
            CamposComuns &= "s.IVAAjustadoImp,"
            CamposComuns &= "s.Artigo,"
            CamposComuns &= "s.LeiICMSOpetIntFCP,"
            CamposComuns &= "s.CST,"
            CamposComuns &= "s.ICMSAliqOpeIntAtc,"
            CamposComuns &= "s.ICMSAliqOpeIntFCPAtc,"
            CamposComuns &= "s.ICMSReducOpeIntAtc,"
            CamposComuns &= "s.ICMSAliqFinalOpeIntAtc,"
            CamposComuns &= "s.IVAOpeIntAtc,"
            CamposComuns &= "s.ICMSValorPautaOpeIntAtc,"
            CamposComuns &= "s.LeiICMSOpetIntAtc,"
            CamposComuns &= "s.IVAAjustadoAtc,"
            CamposComuns &= "s.IVAAjustadoImpAtc,"
            CamposComuns &= "s.ArtigoAtc,"
            CamposComuns &= "s.LeiICMSOpetIntFCPAtc,"
            CamposComuns &= "s.CSTVar,"
            CamposComuns &= "s.ICMSAliqOpeIntVar,"
            CamposComuns &= "s.ICMSAliqOpeIntFCPVar,"
            CamposComuns &= "s.ICMSReducOpeIntVar,"
            CamposComuns &= "s.ICMSAliqFinalOpeIntVar,"
            CamposComuns &= "s.IVAOpeIntVar,"
            CamposComuns &= "s.ICMSValorPautaOpeIntVar,"
            CamposComuns &= "s.LeiICMSOpetIntVar,"
            CamposComuns &= "s.IVAAjustadoVar,"
            CamposComuns &= "s.IVAAjustadoImpVar,"
            CamposComuns &= "s.ArtigoVar,"
            CamposComuns &= "s.LeiICMSOpetIntFCPVar,"
            CamposComuns &= "s.ICMSAliqConfaz,"
            CamposComuns &= "s.IVAConfaz,"
            CamposComuns &= "s.LeiICMSConfaz,"
            CamposComuns &= "s.CSTBenefEspEntradaInd,"
            CamposComuns &= "s.AliqBenefEspEntradaInd,"
            CamposComuns &= "s.LeiBenefEspEntradaInd,"
            CamposComuns &= "s.CSTBenefEspEntradaAtc,"
            CamposComuns &= "s.AliqBenefEspEntradaAtc,"
            CamposComuns &= "s.LeiBenefEspEntradaAtc,"
            CamposComuns &= "s.SaidaCST,"
            CamposComuns &= "s.SaidaCSTECF,"
            CamposComuns &= "s.CEST,"
            CamposComuns &= "s.SaidaICMSAliq,"
            CamposComuns &= "s.SaidaICMSAliqFCP,"
            CamposComuns &= "s.SaidaICMSAliqReducao,"
            CamposComuns &= "s.SaidaICMSAliqECF,"
            CamposComuns &= "s.SaidaLeiICMSFCP,"
            CamposComuns &= "s.SaidaLeiICMS,"
            CamposComuns &= "s.ICMSReducOpeInterEst,"
            CamposComuns &= "s.ICMSAliqOpeInterEst,"
            CamposComuns &= "s.LeiICMSOpeInterEst,"
            CamposComuns &= "s.LeiBenefEspSaidaInterEst,"
            CamposComuns &= "s.ICMSReducOpeInterAliq1,"
            CamposComuns &= "s.ICMSReducOpeInterReduc1,"
            CamposComuns &= "s.ICMSReducOpeInterAliq2,"
            CamposComuns &= "s.ICMSReducOpeInterReduc2,"
            CamposComuns &= "s.ICMSReducOpeInterAliq3,"
            CamposComuns &= "s.ICMSReducOpeInterReduc3,"
            CamposComuns &= "s.ICMSReducOpeInterAliq4,"
            CamposComuns &= "s.ICMSReducOpeInterReduc4,"
            CamposComuns &= "s.ICMSReducOpeInterAliq5,"
            CamposComuns &= "s.ICMSReducOpeInterReduc5,"
            CamposComuns &= "s.ICMSReducOpeInterAliq6,"
            CamposComuns &= "s.ICMSReducOpeInterReduc6,"
            CamposComuns &= "s.SaidaICMSAliqConsFinalReducao,"
            CamposComuns &= "s.ICMSValorPautaOpeIntInterEst,"
            CamposComuns &= "s.ArtigoCreditoOutorgado,"
            CamposComuns &= "s.CSTBenefEspSaida,"
            CamposComuns &= "s.SaidaICMSAliqReducaoBenefEsp,"
            CamposComuns &= "s.AliqBenefEspSaida,"
            CamposComuns &= "s.LeiBenefEspSaida"

            ' SQL is held outside this method and rebuilt from scratch here. The Origem column
            ' marks rows read directly from the product table.
            SQL = "SELECT "
            SQL &= "Origem = 'Cadastro',"
            SQL &= "p.Produto,"
            SQL &= "p.CB,"
            SQL &= CamposComuns
            SQL &= " FROM Produtos p (NOLOCK)"
            ' Left joins keep every product even when it has no NCM, federal or state row.
            SQL &= " LEFT JOIN NCMItem n WITH (NOLOCK)"
            SQL &= " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

            SQL &= " left Join ProdutosFederal f (nolock) "
            SQL &= " ON (	f.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL &= "		and	f.Produto = p.Produto"
            ' The date goes through CDate and is written as yyyy/MM/dd between quotes. Both bounds
            ' are inclusive, so a row whose window starts or ends on that day still matches. A
            ' product with more than one row covering the date appears once per row.
            SQL &= " and  f.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  f.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            ' Whatever AjustaAtividade returns for IndAtiv, with alias f, is placed inside the
            ' join condition before the closing parenthesis.
            SQL &= Funcoes.AjustaAtividade(IndAtiv, "f")
            SQL &= " )"

            SQL &= " left Join ProdutosSefaz s (nolock) "
            SQL &= " ON (	s.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL &= "		and	s.Produto = p.Produto"
            SQL &= " and  s.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  s.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= Funcoes.AjustaAtividade(IndAtiv, "s")
            ' Restricting s to one UF here rather than in WHERE keeps products that have no row
            ' for that state.
            SQL &= " and  s.UF = " & Funcoes.aspas(CaixaEntradaUF)
            SQL &= " )"

            ' With equal bounds the whole text is used as a prefix: PAR gives LIKE 'PAR%'.
            ' Otherwise only the first character of each bound forms a range: A and C give LIKE
            ' '[A-C]%', matching descriptions that start with A, B or C.
            If Not LikeInicio.Trim.Length = 0 Then
                If LikeInicio = LikeFinal Then
                    SQL &= " where p.Descricao LIKE '" & LikeInicio & "%'"
                Else
                    SQL &= " WHERE p.Descricao LIKE '[" & Mid(LikeInicio, 1, 1) & "-" & Mid(LikeFinal, 1, 1) & "]%'"
                End If
            Else
                ' An always-true condition, so every filter below can begin with and.
                SQL &= " WHERE 1 = 1"
            End If

            ' Only the first four characters of chapter and item are compared, so 8471.30 becomes
            ' 8471. The item filter applies only when a chapter is given.
            If Not CapituloNCM.Trim.Length = 0 Then
                SQL &= " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                If Not ItemNCM.Trim.Length = 0 Then
                    SQL &= " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                End If
            End If

            ' SomenteAtivos comes from outside this method; a NULL Desativado counts as active.
            If SomenteAtivos Then
                SQL &= " and isnull(p.Desativado, 'N') = 'N'"
            End If

            ' The second half lists one row per linked barcode. Produto holds the barcode c.CB,
            ' p.CB holds the product's own barcode, and the tax columns come from the owning
            ' product. The inner join drops barcodes whose product row is absent.
            If IncluirProdutosCB Then
                SQLCB = " SELECT "
                SQLCB &= "Origem = 'EANs Relacionados',"
                SQLCB &= "Produto = c.CB,"
                SQLCB &= "p.CB,"
                SQLCB &= CamposComuns
                SQLCB &= " FROM ProdutosCB c (NOLOCK)"
                SQLCB &= " INNER JOIN Produtos p (NOLOCK) ON ( c.Produto = p.Produto )"
                SQLCB &= " LEFT JOIN NCMItem n WITH (NOLOCK)"
                SQLCB &= " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

                SQLCB &= " left Join ProdutosFederal f (nolock) "
                SQLCB &= " ON (	f.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
                SQLCB &= "		and	f.Produto = p.Produto"
                SQLCB &= " and  f.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQLCB &= " and  f.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQLCB &= Funcoes.AjustaAtividade(IndAtiv, "f")
                SQLCB &= " )"

                SQLCB &= " left Join ProdutosSefaz s (nolock) "
                SQLCB &= " ON (	s.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
                SQLCB &= "		and	s.Produto = p.Produto"
                SQLCB &= " and  s.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQLCB &= " and  s.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQLCB &= Funcoes.AjustaAtividade(IndAtiv, "s")
                SQLCB &= " and  s.UF = " & Funcoes.aspas(CaixaEntradaUF)
                SQLCB &= " )"

                ' These are the same filters as in the first half, so both halves select the same
                ' products; their order here does not change the result.
                If Not LikeInicio.Trim.Length = 0 Then
                    If LikeInicio = LikeFinal Then
                        SQLCB &= " where p.Descricao LIKE '" & LikeInicio & "%'"
                    Else
                        SQLCB &= " WHERE p.Descricao LIKE '[" & Mid(LikeInicio, 1, 1) & "-" & Mid(LikeFinal, 1, 1) & "]%'"
                    End If
                Else
                    SQLCB &= " WHERE 1 = 1"
                End If

                If SomenteAtivos Then
                    SQLCB &= " and isnull(p.Desativado, 'N') = 'N'"
                End If

                If Not CapituloNCM.Trim.Length = 0 Then
                    SQLCB &= " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                    If Not ItemNCM.Trim.Length = 0 Then
                        SQLCB &= " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                    End If
                End If

                ' UNION, unlike UNION ALL, removes rows that are identical in every column.
                SQL &= " UNION " & SQLCB

            End If

            ' ORDER BY after the UNION sorts the combined rows, using the Apelido alias defined in
            ' the first SELECT.
            SQL &= " order by Apelido"

            ' Set before the query runs, so the text is returned even when the fill fails.
            retorno = SQL

            ' The command object is held outside this method; only its text is set here.
            cmd.CommandText = SQL
            Dim da As New OleDb.OleDbDataAdapter
            da.SelectCommand = cmd
            ' Rows go into the TabProdutosCompleta table of the shared DataSet, and the grid binds
            ' to that table by name through DataMember.
            da.Fill(DataSet, "TabProdutosCompleta")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosCompleta"

        Catch ex As OleDb.OleDbException
            ' Database errors and any other error are reported in a message box and not rethrown.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Finally runs on success and on error, so the connection is left closed after every
            ' call.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        Return retorno

    End Function


End Class

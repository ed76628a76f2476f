Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.DataTable
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports Microsoft.Office
Imports Microsoft.Office.Interop.Excel

Partial Public Class Produtos

    ''' <summary>
    ''' Builds one SELECT that joins each product to the federal and state tax settings in force on
    ''' DataBase, optionally adds the related barcodes through a UNION, and binds the result to the
    ''' grid. It returns the SQL text, or "" if it failed before the statement was complete. Errors
    ''' are shown in a message box and never rethrown, so the return value is the caller's only sign
    ''' of failure.
    ''' </summary>
    Public Function PopulaGridProdutos_Sefaz_Federal_Export(ByRef DataGridView1 As DataGridView, _
                                                            ByVal DataBase As String, _
                                                            ByVal CapituloNCM As String, _
                                                            ByVal ItemNCM As String, _
                                                            ByVal LikeInicio As String, _
                                                            ByVal LikeFinal As String, _
                                                            ByVal IncluirProdutosCB As Boolean, _
                                                            ByVal IndAtiv As String, _
                                                            ByVal CaixaEntradaUF As String _
                                                            ) As String

        ' FSQL stays "" until the whole statement has been built, so "" tells the caller that the
        ' failure happened while building it.
        Dim FSQL As String = ""

        Try
            ' Clearing the columns first keeps columns from an earlier binding from staying in the
            ' grid when the new result is bound.
            DataGridView1.Columns.Clear()

            ' The connection is opened only for this call, and the Finally block closes it
            ' whatever happens.
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Tabela_CB holds the second half of the UNION and stays "" when IncluirProdutosCB is
            ' False.
            Dim Tabela_CB As String
            Dim Campos As String
            Tabela_CB = ""

            '##############################################################################
            '####                        CAMPOS QUE SÃO EXPORTADOS                         ###
            '##############################################################################
            Campos = ""
            'CADASTROS ( DADOS GERAIS )
            Campos &= "Apelido = replace(p.Apelido,'''',' '),"
            ' As with Apelido above, apostrophes in the text columns come back as spaces. For
            ' example, D'AGUA is returned as D AGUA.
            Campos &= "Descricao = replace(p.Descricao,'''',' '),"
            Campos &= "DescricaoFiscal = replace(p.DescricaoFiscal,'''',' '),"
            Campos &= "UnidadeEstoque = replace(p.UnidadeEstoque,'''',' '),"
            Campos &= "UnidadeComercial = replace(p.UnidadeComercial,'''',' '),"
            Campos &= "p.FatorConvComercial,"
            Campos &= "p.ValorRefVenda,"
            Campos &= "p.QtdeUnitICMSValorPauta,"
            Campos &= "p.TipoItem,"
            Campos &= "p.GeneroItem,"
            Campos &= "p.CodigoServico,"
            Campos &= "p.CodigoServicoPrestados,"
            Campos &= "p.OrigemMercadoria,"
            Campos &= "p.ContaContabil,"
            Campos &= "p.ContaContabilEntradas,"
            Campos &= "p.EX_IPI,"
            Campos &= "p.capitulo,"
            Campos &= "p.item,"
            Campos &= "p.ProdutoReferencialSPED,"
            Campos &= "p.IndicadorPropriedade,"
            Campos &= "p.CnpjCpfPropriedade,"
            Campos &= "p.FlagCombustivel,"
            Campos &= "p.BloqueadoImpSPED,"
            Campos &= "p.cProdANP,"
            Campos &= "p.FormulacaoDireta,"
            Campos &= "p.ProdutoRegistroSped,"
            Campos &= "p.Desativado,"
            Campos &= "p.DataCriacao,"
            Campos &= "p.UsuarioCriacao,"
            ' NCMItem is LEFT JOINed, so a product with no matching NCM row still appears, with
            ' IBPT rates of 0.
            Campos &= "AliqIBPTNac = isnull(n.AliqIBPTNac,0),"
            Campos &= "AliqIBPTImp = isnull(n.AliqIBPTImp,0),"
            ' A null flag is shown as 'N'.
            Campos &= "FlagGenerico = isnull(p.FlagGenerico,'N'),"
            Campos &= "FlagControlaEstoque= isnull(p.FlagControlaEstoque,'N'),"
            Campos &= "p.Departamento,"
            Campos &= "p.Setor,"
            Campos &= "p.Grupo,"
            Campos &= "p.SubGrupo,"
            Campos &= "p.Familia,"

            'PRODUTOS FEDERAL ..............................................................
            Campos &= "FederalVigenciaInicio	= f.VigenciaInicio,"
            ' Federal and state tables both have VigenciaInicio and VigenciaFinal. The aliases
            ' keep the two validity periods as separate grid columns.
            Campos &= "FederalVigenciaFinal	= f.VigenciaFinal,"
            Campos &= "f.CSTIpi,"
            Campos &= "f.IPI,"
            Campos &= "f.IndicadorApuracaoIPI,"
            Campos &= "f.LeiIPI,"
            Campos &= "f.CSTPis,"
            Campos &= "f.Cenq,"
            Campos &= "f.LRealPISAliq,"
            Campos &= "f.LRealPISValor,"
            Campos &= "f.LRealPISMonofasico,"
            Campos &= "f.LPresPISAliq,"
            Campos &= "f.LPresPISValor,"
            Campos &= "f.LPresPISMonofasico,"
            Campos &= "f.LeiPIS,"
            Campos &= "f.CSTCofins,"
            Campos &= "f.LRealCOFINSAliq,"
            Campos &= "f.LRealCOFINSValor,"
            Campos &= "f.LRealCOFINSMonofasico,"
            Campos &= "f.LPresCOFINSAliq,"
            Campos &= "f.LPresCOFINSValor,"
            Campos &= "f.LPresCOFINSMonofasico,"
            Campos &= "f.LeiCOFINS,"
            Campos &= "f.UnidPISCofins,"
            Campos &= "f.ICMSPauta,"
            Campos &= "f.ValorICMSPauta,"
            Campos &= "f.LeiICMSPauta,"
            Campos &= "f.NatRecPIS,"
            Campos &= "f.NatRecCOFINS,"
            Campos &= "f.NatRecPIS0,"
            Campos &= "f.NatRecCOFINS0,"
            Campos &= "f.CSTPisSaida,"
            Campos &= "f.CSTCofinsSaida,"
            Campos &= "f.LRealPISAliqSaida,"
            Campos &= "f.LRealCOFINSAliqSaida,"
            Campos &= "f.ValorIPIPauta,"
            Campos &= "f.CSTPisLP,"
            Campos &= "f.CSTPisSaidaLP,"
            Campos &= "f.CSTCofinsLP,"
            Campos &= "f.CSTCofinsSaidaLP,"

            'PRODUTOS SEFAZ (uf origem) ..................................................
            Campos &= "s.UF,"
            ' The Sefaz aliases give the state validity period its own column names, distinct from
            ' the federal ones above.
            Campos &= "SefazVigenciaInicio = s.VigenciaInicio,"
            Campos &= "SefazVigenciaFinal	=s.VigenciaFinal,"
            Campos &= "[Flag FEEF]	= s.flagFEEF,"
            Campos &= "ICMSAliqEfetiva = s.ICMSAliqEfetiva,"
            Campos &= "s.CreditoOutorgado,"
            Campos &= "s.CSTInd,"
            Campos &= "s.ICMSAliqOpeInt,"
            Campos &= "s.ICMSAliqOpeIntFCP,"
            Campos &= "s.ICMSReducOpeInt,"
            Campos &= "s.ICMSAliqFinalOpeInt,"
            Campos &= "s.IVAOpeInt,"
            Campos &= "s.ICMSValorPautaOpeInt,"
            Campos &= "s.LeiICMSOpetInt,"
            Campos &= "s.IVAAjustado,"
            Campos &= "s.IVAAjustadoImp,"
            Campos &= "s.Artigo,"
            Campos &= "s.LeiICMSOpetIntFCP,"
            Campos &= "s.CST,"
            Campos &= "s.ICMSAliqOpeIntAtc,"
            Campos &= "s.ICMSAliqOpeIntFCPAtc,"
            Campos &= "s.ICMSReducOpeIntAtc,"
            Campos &= "s.ICMSAliqFinalOpeIntAtc,"
            Campos &= "s.IVAOpeIntAtc,"
            Campos &= "s.ICMSValorPautaOpeIntAtc,"
            Campos &= "s.LeiICMSOpetIntAtc,"
            Campos &= "s.IVAAjustadoAtc,"
            Campos &= "s.IVAAjustadoImpAtc,"
            Campos &= "s.ArtigoAtc,"
            Campos &= "s.LeiICMSOpetIntFCPAtc,"
            Campos &= "s.CSTVar,"
            Campos &= "s.ICMSAliqOpeIntVar,"
            Campos &= "s.ICMSAliqOpeIntFCPVar,"
            Campos &= "s.ICMSReducOpeIntVar,"
            Campos &= "s.ICMSAliqFinalOpeIntVar,"
            Campos &= "s.IVAOpeIntVar,"
            Campos &= "s.ICMSValorPautaOpeIntVar,"
            Campos &= "s.LeiICMSOpetIntVar,"
            Campos &= "s.IVAAjustadoVar,"
            Campos &= "s.IVAAjustadoImpVar,"
            Campos &= "s.ArtigoVar,"
            Campos &= "s.LeiICMSOpetIntFCPVar,"
            Campos &= "s.ICMSAliqConfaz,"
            Campos &= "s.IVAConfaz,"
            Campos &= "s.LeiICMSConfaz,"
            Campos &= "s.CSTBenefEspEntradaInd,"
            Campos &= "s.AliqBenefEspEntradaInd,"
            Campos &= "s.LeiBenefEspEntradaInd,"
            Campos &= "s.CSTBenefEspEntradaAtc,"
            Campos &= "s.AliqBenefEspEntradaAtc,"
            Campos &= "s.LeiBenefEspEntradaAtc,"

            Campos &= "s.SaidaCST,"
            Campos &= "s.SaidaCSTECF,"
            Campos &= "s.CEST,"
            Campos &= "s.SaidaICMSAliq,"
            Campos &= "s.SaidaICMSAliqFCP,"
            Campos &= "s.SaidaICMSAliqReducao,"
            Campos &= "s.SaidaICMSAliqECF,"
            Campos &= "s.SaidaLeiICMSFCP,"
            Campos &= "s.SaidaLeiICMS,"

            'OPERACOES INTERESTADUAIS ..........................................................
            Campos &= "s.ICMSReducOpeInterEst,"           'Redução BC ICMS                              ( TOTAL ITEM OPE INT. INTERESTADUAIS COM ISENÇÂO )
            Campos &= "s.ICMSAliqOpeInterEst,"            'Alíquota do ICMS
            Campos &= "s.LeiICMSOpeInterEst,"             'Lei alíquota do ICMS
            Campos &= "s.LeiBenefEspSaidaInterEst,"       'Lei benef. Fisc. Específico
            Campos &= "s.ICMSReducOpeInterAliq1,"         'ALIQUOTA 1 - OPE. INTERESTADUAIS
            Campos &= "s.ICMSReducOpeInterReduc1,"        'REDUCAO 1 - OPE. INTERESTADUAIS
            Campos &= "s.ICMSReducOpeInterAliq2,"         'ALIQUOTA 2 - OPE. INTERESTADUAIS
            Campos &= "s.ICMSReducOpeInterReduc2,"        'REDUCAO 2 - OPE. INTERESTADUAIS
            Campos &= "s.ICMSReducOpeInterAliq3,"         'ALIQUOTA 3 - OPE. INTERESTADUAIS
            Campos &= "s.ICMSReducOpeInterReduc3,"        'REDUCAO 3 - OPE. INTERESTADUAIS
            Campos &= "s.ICMSReducOpeInterAliq4,"         'ALIQUOTA 4 - OPE. INTERESTADUAIS
            Campos &= "s.ICMSReducOpeInterReduc4,"        'REDUCAO 4 - OPE. INTERESTADUAIS
            Campos &= "s.ICMSReducOpeInterAliq5,"         'ALIQUOTA 5 - OPE. INTERESTADUAIS
            Campos &= "s.ICMSReducOpeInterReduc5,"        'REDUCAO 5 - OPE. INTERESTADUAIS
            Campos &= "s.ICMSReducOpeInterAliq6,"         'ALIQUOTA 6 - OPE. INTERESTADUAIS
            Campos &= "s.ICMSReducOpeInterReduc6,"        'REDUCAO 6 - OPE. INTERESTADUAIS
            Campos &= "s.SaidaICMSAliqConsFinalReducao,"
            Campos &= "s.ICMSValorPautaOpeIntInterEst,"
            ' The last entry has no trailing comma because FROM follows it directly. The list ends
            ' here, so the grid's columns stop at ArtigoCreditoOutorgado.
            Campos &= "s.ArtigoCreditoOutorgado"        'artigo de Benificio Fiscal

            ' Both halves of the UNION use Campos, so they always have the same column count and
            ' order. Add new fields to Campos, never to one half only. The Origem literal differs
            ' between the halves, so UNION never merges a registry row with a related-barcode row.
            SQL = "SELECT "
            SQL &= "Origem = 'Cadastro',"
            SQL &= "p.Produto,"
            SQL &= "p.CB,"

            SQL &= Campos

            SQL &= " FROM Produtos p (NOLOCK)"
            SQL &= " LEFT JOIN NCMItem n WITH (NOLOCK)"
            ' This is a LEFT JOIN, so a product with no matching NCMItem row is kept.
            SQL &= " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

            '##############################################################################
            '####                     PRODUTOS FEDERAL (UF ORIGEM)                         ###
            '##############################################################################
            SQL &= " left Join ProdutosFederal f (nolock) "
            ' The date test sits in the ON clause rather than in WHERE. A product with no federal
            ' setting valid on DataBase still appears, with null federal columns. Both ends of the
            ' period are inclusive. If two federal periods both cover DataBase, the product
            ' appears once for each.
            SQL &= " ON (	f.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL &= "		and	f.Produto = p.Produto"
            ' CDate parses DataBase with the current culture. A value that isn't a date throws
            ' here, is reported by the generic handler, and the function returns "".
            SQL = SQL & " and  f.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL = SQL & " and  f.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            ' Whatever text AjustaAtividade returns is appended before the closing parenthesis, so
            ' it narrows the join rather than dropping products.
            SQL = SQL & Funcoes.AjustaAtividade(IndAtiv, "f")
            SQL &= " )"

            SQL &= " left Join ProdutosSefaz s (nolock) "
            SQL &= " ON (	s.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL &= "		and	s.Produto = p.Produto"
            SQL = SQL & " and  s.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL = SQL & " and  s.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL = SQL & Funcoes.AjustaAtividade(IndAtiv, "s")
            ' The state join is limited to the one UF passed in. A product with no state setting
            ' for that date and UF is kept, with null state columns.
            SQL = SQL & " and  s.UF = " & Funcoes.aspas(CaixaEntradaUF)
            SQL &= " )"


            'FILTRO --------------------------------------------
            'FAIXA DE DESCRIÇÃO ..............................................
            If LikeInicio.Trim.Length <> 0 Then
                ' When both values are equal, the filter is a prefix match: "A" gives LIKE 'A%'.
                ' Apostrophes are doubled to stay inside the literal, so D'AGUA becomes D''AGUA.
                If LikeInicio = LikeFinal Then
                    SQL = SQL & " where p.Descricao LIKE '" & Replace(LikeInicio, "'", "''") & "%'"
                Else
                    ' Only the first character of each value is used, forming a character range.
                    ' For example, "ABC" and "CDE" give '[A-C]%', which matches descriptions
                    ' starting with A, B or C.
                    SQL = SQL & " WHERE p.Descricao LIKE '[" & Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                End If
            Else
                ' The always-true condition lets every later filter start with "and", whether or
                ' not a description filter was added.
                SQL = SQL & " WHERE 1 = 1"
            End If

            'Capitulo e Item NCM -----------------------------
            If CapituloNCM.Trim.Length <> 0 Then
                ' Mid keeps at most the first four characters. For example, "12345" becomes
                ' "1234".
                SQL = SQL & " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                ' The item filter is nested inside the chapter filter, so ItemNCM is ignored when
                ' CapituloNCM is blank.
                If ItemNCM.Trim.Length <> 0 Then
                    SQL = SQL & " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                End If
            End If

            'APENAS ATIVOS ------------------------------------
            If SomenteAtivos = True Then
                ' SomenteAtivos is not a parameter, so its value comes from outside this method. A
                ' null Desativado counts as active.
                SQL &= " and isnull(p.Desativado, 'N') = 'N'"
            End If

            'PRODUTOS CB ###############################
            If IncluirProdutosCB = True Then

                ' This adds one row for each ProdutosCB entry. In those rows Produto holds the
                ' related barcode, while CB keeps the main product's own barcode.
                Tabela_CB = " SELECT "
                Tabela_CB &= "Origem = 'EANs Relacionados',"
                Tabela_CB &= "Produto = c.CB,"
                Tabela_CB &= "p.CB,"

                Tabela_CB &= Campos

                Tabela_CB &= " FROM ProdutosCB c (NOLOCK)"
                ' The INNER JOIN drops any barcode whose product is missing from Produtos.
                Tabela_CB &= " INNER JOIN Produtos p (NOLOCK) ON ( c.Produto = p.Produto )"
                Tabela_CB &= " LEFT JOIN NCMItem n WITH (NOLOCK)"
                Tabela_CB &= " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

                '##############################################################################
                '####                     PRODUTOS FEDERAL (UF ORIGEM)                         ###
                '##############################################################################
                Tabela_CB &= " left Join ProdutosFederal f (nolock) "
                Tabela_CB &= " ON (	f.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
                Tabela_CB &= "		and	f.Produto = p.Produto"
                ' The same date, activity and UF conditions as in the first half are repeated, so
                ' a barcode row shows the same tax settings as its product's registry row.
                Tabela_CB = Tabela_CB & " and  f.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                Tabela_CB = Tabela_CB & " and  f.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                Tabela_CB = Tabela_CB & Funcoes.AjustaAtividade(IndAtiv, "f")
                Tabela_CB &= " )"

                Tabela_CB &= " left Join ProdutosSefaz s (nolock) "
                Tabela_CB &= " ON (	s.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
                Tabela_CB &= "		and	s.Produto = p.Produto"
                Tabela_CB = Tabela_CB & " and  s.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                Tabela_CB = Tabela_CB & " and  s.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                Tabela_CB = Tabela_CB & Funcoes.AjustaAtividade(IndAtiv, "s")
                Tabela_CB = Tabela_CB & " and  s.UF = " & Funcoes.aspas(CaixaEntradaUF)
                Tabela_CB &= " )"

                'FILTRO
                If LikeInicio.Trim.Length <> 0 Then
                    If LikeInicio = LikeFinal Then
                        ' Each SELECT in a UNION has its own WHERE, so the filters must be
                        ' repeated here; the first half's WHERE does not reach these rows.
                        Tabela_CB = Tabela_CB & " where p.Descricao LIKE '" & Replace(LikeInicio, "'", "''") & "%'"
                    Else
                        Tabela_CB = Tabela_CB & " WHERE p.Descricao LIKE '[" & Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                    End If
                Else
                    Tabela_CB = Tabela_CB & " WHERE 1 = 1"
                End If

                'APENAS ATIVOS ------------------------------------
                If SomenteAtivos = True Then
                    Tabela_CB &= " and isnull(p.Desativado, 'N') = 'N'"
                End If

                'Capitulo e Item NCM -----------------------------
                If CapituloNCM.Trim.Length <> 0 Then
                    Tabela_CB = Tabela_CB & " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                    If ItemNCM.Trim.Length <> 0 Then
                        Tabela_CB = Tabela_CB & " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                    End If
                End If

                ' UNION removes rows that are identical in every column.
                SQL = SQL & " UNION " & Tabela_CB

            End If

            ' The ORDER BY applies to the combined result. It sorts on the output column Apelido,
            ' that is, after apostrophes have been replaced by spaces.
            SQL &= " order by Apelido"

            ' The SQL text is stored before execution, so the caller still receives the statement
            ' if the fill fails.
            FSQL = SQL

            cmd.CommandText = SQL
            Dim oAdapt2 As OleDbDataAdapter = New OleDbDataAdapter()
            oAdapt2.SelectCommand = cmd
            ' The grid is bound by table name, so the name passed to Fill must match the
            ' DataMember below.
            oAdapt2.Fill(DataSet, "TabProdutosCompleta")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosCompleta"

        Catch ex As OleDbException
            ' Database errors are shown with the provider's message. Any other error, such as an
            ' invalid date, falls through to the generic handler below.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        ' Returns the built statement, or "" when an exception came before it was stored.
        Return FSQL
    End Function


End Class

' Fills a grid of products for import/export screens by building one SELECT, reading it, and
' copying each row into the "TabProdutos" table of the shared DataSet that the grid is then bound
' to. Modalidade picks the query: "Template" yields a single row of constant sample values with no
' table read; any other value reads Produtos with optional description, NCM and active filters;
' "Exportar" also joins NCMItem for the IBPT rates. The shared DB connection, cmd command, SQL
' string and RS reader are reused here, and the connection is closed in Finally on every path.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports RalvaNia
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Xml.Serialization
Imports TORROREXCripto

Partial Public Class Produtos

    Public Sub PopulaGridImpExp(ByRef DataGridView1 As DataGridView, Modalidade As String, CapituloNCM As String,
                                ItemNCM As String, LikeInicio As String, LikeFinal As String, CaixaEntrada As String,
                                Optional SomenteAtivos As Boolean = False)

        ' Rows below are written to TabProdutos by column name, so this call must leave that table
        ' with every column assigned here, including DataCriacao and the IBPT columns when
        ' Modalidade is "Exportar".
        CriarEstruturaTabela(Modalidade)

        Try

            ' Dropping the old columns lets the grid rebuild them from the new binding at the end,
            ' since the column set differs between modes.
            DataGridView1.Columns.Clear()

            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' cmd is shared, so parameters left from an earlier query would otherwise be bound to
            ' this one's ? markers.
            cmd.Parameters.Clear()

            SQL = "SELECT "

            ' The template row has no FROM clause, so the reader returns exactly one row of these
            ' literals; columns the loop reads are all present here, and the Exportar-only reads
            ' are skipped because Modalidade is not "Exportar".
            If Modalidade = "Template" Then


                SQL &= "cnpjcpfMandatorio       = '99999999999999',"
                SQL &= "Produto                 = '1234567890',"
                SQL &= "CB                      = '7898297560016',"
                SQL &= "Apelido                 = 'BOLA DE MEIA',"
                SQL &= "ValorRefVenda           = '0,00',"
                SQL &= "QtdeUnitICMSValorPauta  = '0,0000',"
                SQL &= "ProdutoRegistroSped     = '1234567890',"
                SQL &= "Descricao               = 'BOLA DE MEIA DE 40 GRAMAS',"
                SQL &= "DescricaoFiscal         = 'BOLA DE MEIA 40 GRAM.',"
                SQL &= "UnidadeEstoque          = 'PC',"
                SQL &= "UnidadeComercial        = 'PC',"
                SQL &= "FatorConvComercial      = '1.000000',"
                SQL &= "TipoItem                = '01',"
                SQL &= "GeneroItem              = '96',"
                SQL &= "CodigoServico           = '0',"
                SQL &= "CodigoServicoPrestados  = '0',"
                SQL &= "OrigemMercadoria        = '0',"
                SQL &= "ContaContabilSaidas           = '100154039',"
                SQL &= "ContaContabilEntradas   = '100154039',"
                SQL &= "EX_IPI                  = '999',"
                SQL &= "Capitulo                = '1001',"
                SQL &= "Item                    = '1090',"
                SQL &= "IndicadorPropriedade    = '0',"
                SQL &= "CnpjCpfPropriedade      = '',"
                SQL &= "ProdutoReferencialSPED  = '10011090.000',"
                SQL &= "FlagCombustivel         = 'N',"
                SQL &= "BloqueadoImpSPED        = 'N',"
                SQL &= "cProdANP                = '999',"
                SQL &= "FormulacaoDireta        = 'N',"
                SQL &= "Desativado              = 'N',"
                SQL &= "AssumirNCMProprio       = 'N',"
                SQL &= "IgnorarDivergICMS       = 'N',"
                SQL &= "ArmazemSped             = '01',"
                SQL &= "FlagGenerico            = 'N',"
                SQL &= "FlagControlaEstoque     = 'N',"
                SQL &= "Departamento            = '',"
                SQL &= "Setor                   = '',"
                SQL &= "Grupo                   = '',"
                SQL &= "SubGrupo                = '',"
                SQL &= "Familia                 = '',"

                ' Same check as in the SELECT below and in the row loop, so the optional column is
                ' selected and read under one condition.
                If Funcoes.VerificaProdutoInsumoConsumoCreditoICMS(ConnectionStringSPED, CaixaEntrada) Then SQL &= "ProdutoInsumoConsumoCreditoICMS = 'N',"

                SQL &= "ProdutoEssencial        = 'N'"


            Else
                SQL &= "p.cnpjcpfMandatorio,"
                SQL &= "p.Produto,"
                SQL &= "p.CB,"
                ' Single quotes in text fields are turned into spaces.
                SQL &= "Apelido                 = REPLACE(p.Apelido,'''',' '),"
                SQL &= "p.ValorRefVenda,"
                SQL &= "p.QtdeUnitICMSValorPauta,"
                SQL &= "p.ProdutoRegistroSped,"
                SQL &= "Descricao               = REPLACE(p.Descricao,'''',' '),"
                SQL &= "DescricaoFiscal         = REPLACE(p.DescricaoFiscal,'''',' '),"
                SQL &= "UnidadeEstoque          = REPLACE(p.UnidadeEstoque,'''',' '),"
                SQL &= "UnidadeComercial        = REPLACE(p.UnidadeComercial,'''',' '),"
                SQL &= "p.FatorConvComercial,"
                SQL &= "p.TipoItem,"
                SQL &= "p.GeneroItem,"
                SQL &= "p.CodigoServico,"
                SQL &= "p.CodigoServicoPrestados,"
                SQL &= "p.OrigemMercadoria,"
                SQL &= "p.ContaContabil as ContaContabilSaidas,"
                SQL &= "p.ContaContabilEntradas,"
                SQL &= "p.EX_IPI,"
                ' Style 102 renders the date as yyyy.mm.dd text, which CDate parses again in the
                ' Exportar branch.
                SQL &= "DataCadastramento = CONVERT(CHAR(10),p.DataCadastramento,102),"
                SQL &= "p.UsuarioAlteracao,"
                SQL &= "p.Capitulo,"
                SQL &= "p.Item,"
                SQL &= "DataCriacao = CONVERT(CHAR(10),p.DataCriacao,102),"
                SQL &= "p.UsuarioCriacao,"
                SQL &= "p.IndicadorPropriedade,"
                SQL &= "p.CnpjCpfPropriedade,"
                SQL &= "p.ProdutoReferencialSPED,"
                SQL &= "p.FlagCombustivel,"
                SQL &= "p.BloqueadoImpSPED,"
                SQL &= "p.cProdANP,"
                SQL &= "p.FormulacaoDireta,"
                SQL &= "p.Desativado,"
                ' Aliased so both branches expose the same column name to the loop.
                SQL &= "AssumirNCMProprio = p.NaoSincBuffer,"
                SQL &= "p.IgnorarDivergICMS,"
                SQL &= "p.ArmazemSped,"
                SQL &= "FlagGenerico = ISNULL(p.FlagGenerico,'N'),"
                SQL &= "FlagControlaEstoque = ISNULL(p.FlagControlaEstoque,'N'),"
                SQL &= "p.Departamento,"
                SQL &= "p.Setor,"
                SQL &= "p.Grupo,"
                SQL &= "p.SubGrupo,"
                SQL &= "p.Familia,"
                SQL &= "p.ProdutoEssencial,"
                ' The loop reads this column only under the same condition, so the reader never
                ' asks for a column that was not selected.
                If Funcoes.VerificaProdutoInsumoConsumoCreditoICMS(ConnectionStringSPED, CaixaEntrada) Then SQL &= "p.ProdutoInsumoConsumoCreditoICMS,"

                SQL &= "p.FlagJaUsadoSPED"

                ' The left join keeps products with no matching NCMItem row; their NULL rates
                ' become 0 through Val before formatting.
                If Modalidade = "Exportar" Then

                    SQL &= ",n.AliqIBPTNac"
                    SQL &= ",n.AliqIBPTImp"

                End If

                SQL &= " FROM Produtos p WITH (NOLOCK)"

                If Modalidade = "Exportar" Then

                    SQL &= " LEFT JOIN NCMItem n WITH (NOLOCK)"
                    SQL &= " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

                End If

                ' The always-true condition lets every optional filter start with AND.
                SQL &= " WHERE 1 = 1"

                If LikeInicio.Trim.Length <> 0 Then

                    If LikeInicio = LikeFinal OrElse LikeFinal.Trim.Length = 0 Then
                        ' Equal bounds, or a blank end, mean a plain prefix match, so "BOL" keeps "BOLA DE MEIA".
                        SQL &= " AND p.Descricao LIKE ? + '%'"
                        ' OleDb ? markers are positional, so AddWithValue calls must follow the
                        ' order of the markers in the text; the names are ignored.
                        cmd.Parameters.AddWithValue("@LikeInicio", LikeInicio)
                    Else
                        ' Only the first character of each bound is used, building a bracket
                        ' range: "A" and "C" give LIKE '[A-C]%', keeping descriptions that start
                        ' with A, B or C.
                        SQL &= " AND p.Descricao LIKE '[' + ? + '-' + ? + ']%'"
                        cmd.Parameters.AddWithValue("@LikeInicio", Mid(LikeInicio, 1, 1))
                        cmd.Parameters.AddWithValue("@LikeFinal", Mid(LikeFinal, 1, 1))
                    End If

                End If

                ' A NULL Desativado counts as active.
                If SomenteAtivos = True Then SQL &= " and isnull(p.Desativado, 'N') = 'N'"

                If CapituloNCM.Trim.Length <> 0 Then
                    ' The chapter is cut to its first four characters, and the item filter applies
                    ' only when a chapter was given.
                    SQL &= " AND p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                    If ItemNCM.Trim.Length <> 0 Then SQL &= " AND p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                End If

                SQL &= " ORDER BY p.Apelido"

            End If

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' SQL is not reused for a query after this point; ExecuteReader already took its text.
            SQL = DataSet.Tables("TabProdutos").Rows.Count
            While RS.Read
                Dim dr As DataRow = DataSet.Tables("TabProdutos").NewRow()
                dr("cnpjcpfMandatorio") = RS("cnpjcpfMandatorio").ToString.Trim
                dr("Produto") = RS("Produto").ToString.Trim
                dr("CB") = RS("CB").ToString.Trim
                dr("Apelido") = RS("Apelido").ToString.Trim
                dr("Descricao") = RS("Descricao").ToString.Trim
                dr("DescricaoFiscal") = RS("DescricaoFiscal").ToString.Trim
                dr("UnidadeEstoque") = RS("UnidadeEstoque").ToString.Trim
                dr("UnidadeComercial") = RS("UnidadeComercial").ToString.Trim
                ' Commas become dots before Val, which reads digits up to the first invalid
                ' character, so "12,5" gives 12.5 and prints with two decimals; the # pattern
                ' prints zero with no leading digit.
                dr("ValorRefVenda") = Strings.Format(Val(RS("ValorRefVenda").ToString.Trim.Replace(",", ".")), "#.00")
                dr("QtdeUnitICMSValorPauta") = Strings.Format(Val(RS("QtdeUnitICMSValorPauta").ToString.Trim.Replace(",", ".")), "#.0000")

                dr("FatorConvComercial") = RS("FatorConvComercial").ToString.Trim
                dr("TipoItem") = RS("TipoItem").ToString.Trim
                dr("GeneroItem") = RS("GeneroItem").ToString.Trim
                dr("CodigoServico") = RS("CodigoServico").ToString.Trim
                dr("CodigoServicoPrestados") = RS("CodigoServicoPrestados").ToString.Trim
                dr("OrigemMercadoria") = RS("OrigemMercadoria").ToString.Trim
                ' Longer account codes are cut to 13 characters.
                dr("ContaContabilSaidas") = Mid(RS("ContaContabilSaidas").ToString.Trim, 1, 13)
                dr("ContaContabilEntradas") = RS("ContaContabilEntradas").ToString.Trim
                dr("EX_IPI") = RS("EX_IPI").ToString.Trim
                dr("Capitulo") = RS("Capitulo").ToString.Trim
                dr("Item") = RS("Item").ToString.Trim
                dr("IndicadorPropriedade") = RS("IndicadorPropriedade").ToString.Trim
                dr("CnpjCpfPropriedade") = RS("CnpjCpfPropriedade").ToString.Trim
                dr("FlagCombustivel") = RS("FlagCombustivel").ToString.Trim
                ' A blank value becomes "N".
                dr("BloqueadoImpSPED") = IIf(RS("BloqueadoImpSPED").ToString.Trim.Length = 0, "N", RS("BloqueadoImpSPED").ToString.Trim)
                dr("ProdutoReferencialSPED") = RS("ProdutoReferencialSPED").ToString.Trim
                dr("FormulacaoDireta") = RS("FormulacaoDireta").ToString.Trim
                dr("Desativado") = RS("Desativado").ToString.Trim
                dr("AssumirNCMProprio") = RS("AssumirNCMProprio").ToString.Trim
                ' A blank warehouse becomes "01".
                dr("ArmazemSped") = IIf(RS("ArmazemSped").ToString.Trim.Length = 0, "01", RS("ArmazemSped").ToString.Trim)
                dr("IgnorarDivergICMS") = RS("IgnorarDivergICMS").ToString.Trim
                dr("ProdutoRegistroSped") = RS("ProdutoRegistroSped").ToString.Trim
                dr("FlagGenerico") = RS("FlagGenerico").ToString.Trim
                dr("FlagControlaEstoque") = RS("FlagControlaEstoque").ToString.Trim
                dr("Departamento") = RS("Departamento").ToString.Trim
                dr("Setor") = RS("Setor").ToString.Trim
                dr("Grupo") = RS("Grupo").ToString.Trim
                dr("SubGrupo") = RS("SubGrupo").ToString.Trim
                dr("Familia") = RS("Familia").ToString.Trim
                dr("ProdutoEssencial") = RS("ProdutoEssencial").ToString.Trim
                If Funcoes.VerificaProdutoInsumoConsumoCreditoICMS(ConnectionStringSPED, CaixaEntrada) Then dr("ProdutoInsumoConsumoCreditoICMS") = RS("ProdutoInsumoConsumoCreditoICMS").ToString.Trim

                If Modalidade = "Exportar" Then

                    ' A NULL creation date is stored as an empty string rather than failing in
                    ' CDate.
                    If IsDBNull(RS("DataCriacao")) Then
                        dr("DataCriacao") = ""
                    Else
                        dr("DataCriacao") = Strings.Format(CDate(RS("DataCriacao")), "dd/MM/yyyy")
                    End If

                    dr("AliqIBPTNac") = Strings.Format(Val(RS("AliqIBPTNac").ToString.Trim.Replace(",", ".")), "#.00")
                    dr("AliqIBPTImp") = Strings.Format(Val(RS("AliqIBPTImp").ToString.Trim.Replace(",", ".")), "#.00")

                End If

                ' Rows are appended; nothing in this method empties TabProdutos first.
                DataSet.Tables("TabProdutos").Rows.Add(dr)
            End While

            ' The reader is closed before binding; the connection itself is closed in Finally.
            RS.Close()

            ' Binding the whole DataSet with DataMember selects TabProdutos, and the grid builds
            ' its columns from it because they were cleared above.
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutos"

        Catch ex As OleDbException

            ' Exit Sub still runs the Finally block, so the connection is closed after the
            ' message.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Catch ex As Exception

            ' Any other error, including a reader column missing from the table structure, is
            ' reported here and leaves the grid unbound.
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Finally

            ' Closes only an open connection, which also covers failures raised before or during
            ' DB.Open.
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Sub

End Class

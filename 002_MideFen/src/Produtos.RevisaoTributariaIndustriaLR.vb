' Builds a T-SQL query that lists products with the federal (IPI, PIS, COFINS) and state (ICMS)
' tax settings in force on a chosen date. It then runs the query over OLE DB and binds the result
' to the grid passed in. One column list is built once and shared by the main SELECT and by an
' optional second SELECT over barcodes, which are joined with UNION so both branches line up
' column for column. The description, active-flag and NCM filters are appended the same way to
' both branches. Errors are shown in a message box rather than thrown, and the SQL text is
' returned to the caller.
Imports System.Data.OleDb

Partial Public Class Produtos
    Inherits Object

    'Inclusão das tabelas automatizadas IPI, PIS, COFINS
    Public Function PopulaGridRevisaoTributariaIndustriaLR(ByRef DataGridView1 As DataGridView,
                                                            ByVal DataBase As String,
                                                            ByVal CapituloNCM As String,
                                                            ByVal ItemNCM As String,
                                                            ByVal LikeInicio As String,
                                                            ByVal LikeFinal As String,
                                                            ByVal IncluirProdutosCB As Boolean,
                                                            ByVal IndAtiv As String) _
                                                            As String

        ' Stays empty if an exception is raised while the query is being built; once the text is
        ' complete it is returned even when the fill fails.
        Dim Retorno As String = ""
        Try
            ' Clearing the columns lets the grid rebuild them from the new data source instead of
            ' keeping an earlier layout.
            DataGridView1.Columns.Clear()

            ' This expects DB to be closed on entry, because OleDbConnection refuses a new
            ' connection string while open; the Finally block closes it for the next call.
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' This second instance is only used to read column captions from the two
            ' DicionarioColunasGrid lookups.
            Dim Produtos As New Produtos(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            Dim SQLCB As String = ""
            Dim ColunasProdutos As String = ""

            ' In T-SQL '''' is a one-quote literal, so apostrophes become spaces; the alias keeps
            ' the name Apelido, which the final order by relies on.
            ColunasProdutos += "Apelido = replace(p.Apelido,'''',' '),"
            ColunasProdutos += "Descricao = replace(p.Descricao,'''',' '),"
            ColunasProdutos += "DescricaoFiscal = replace(p.DescricaoFiscal,'''',' '),"
            ColunasProdutos += "UnidadeEstoque = replace(p.UnidadeEstoque,'''',' '),"
            ColunasProdutos += "UnidadeComercial = replace(p.UnidadeComercial,'''',' '),"

            ' TSPED adds Capitulo, Item and NCM, PRD adds only Capitulo and Item, and otherwise
            ' none is added; both UNION branches reuse this list, so they stay aligned.
            If TSPED = "S" Then
                ColunasProdutos += "p.Capitulo,"
                ColunasProdutos += "p.Item,"
                ColunasProdutos += "p.NCM,"

            ElseIf PRD = "S" Then
                ColunasProdutos += "p.Capitulo,"
                ColunasProdutos += "p.Item,"

            End If
            ColunasProdutos += "p.ProdutoReferencialSPED,"
            ColunasProdutos += "isnull(p.Desativado, 'N') as [Desativado],"

            ' The tab inside the text is plain whitespace to SQL Server, so this is the alias =
            ' expression form.
            ColunasProdutos += "[Federal Vigência Início]" & vbTab & "= f.VigenciaInicio,"
            ColunasProdutos += "[Federal Vigência Final]" & vbTab & "= f.VigenciaFinal,"
            ' Captions come from the dictionary and are wrapped in brackets so spaces and accents
            ' are valid in the alias.
            ColunasProdutos += "f.CSTIpi [" + Produtos.DicionarioColunasGridFederal("CSTIpi") + "],"
            ColunasProdutos += "f.IPI [" + Produtos.DicionarioColunasGridFederal("IPI") + "],"
            ColunasProdutos += "f.LeiIPI [" + Produtos.DicionarioColunasGridFederal("LeiIPI") + "],"
            ColunasProdutos += "f.CSTPis [" + Produtos.DicionarioColunasGridFederal("CSTPis") + "],"
            ColunasProdutos += "f.LRealPISAliq [" + Produtos.DicionarioColunasGridFederal("LRealPISAliq") + "],"
            ColunasProdutos += "f.LRealPISMonofasico [" + Produtos.DicionarioColunasGridFederal("LRealPISMonofasico") + "],"
            ColunasProdutos += "f.CSTCofins [" + Produtos.DicionarioColunasGridFederal("CSTCofins") + "],"
            ColunasProdutos += "f.LRealCOFINSAliq [" + Produtos.DicionarioColunasGridFederal("LRealCOFINSAliq") + "],"
            ColunasProdutos += "f.LRealCOFINSMonofasico [" + Produtos.DicionarioColunasGridFederal("LRealCOFINSMonofasico") + "],"
            ColunasProdutos += "f.LeiCOFINS [" + Produtos.DicionarioColunasGridFederal("LeiCOFINS") + "],"

            ' Sefaz captions are looked up with the "Cadastro" context as second argument.
            ColunasProdutos += "s.UF [" + Produtos.DicionarioColunasGridSefaz("UF", "Cadastro") + "],"
            ColunasProdutos += "[Sefaz Vigência Início] = s.VigenciaInicio,"
            ColunasProdutos += "[Sefaz Vigência Final]" & vbTab & "= s.VigenciaFinal,"
            ColunasProdutos += "s.CSTInd [" + Produtos.DicionarioColunasGridSefaz("CSTInd", "Cadastro") + "],"
            ColunasProdutos += "s.ICMSAliqOpeInt [" + Produtos.DicionarioColunasGridSefaz("ICMSAliqOpeInt", "Cadastro") + "],"
            ColunasProdutos += "s.ICMSReducOpeInt [" + Produtos.DicionarioColunasGridSefaz("ICMSReducOpeInt", "Cadastro") + "],"
            ColunasProdutos += "s.ICMSAliqFinalOpeInt [" + Produtos.DicionarioColunasGridSefaz("ICMSAliqFinalOpeInt", "Cadastro") + "],"
            ColunasProdutos += "s.IVAOpeInt [" + Produtos.DicionarioColunasGridSefaz("IVAOpeInt", "Cadastro") + "],"
            ColunasProdutos += "s.ICMSValorPautaOpeInt [" + Produtos.DicionarioColunasGridSefaz("ICMSValorPautaOpeInt", "Cadastro") + "],"
            ColunasProdutos += "s.LeiICMSOpetInt [" + Produtos.DicionarioColunasGridSefaz("LeiICMSOpetInt", "Cadastro") + "],"
            ColunasProdutos += "s.IVAAjustado [" + Produtos.DicionarioColunasGridSefaz("IVAAjustado", "Cadastro") + "],"
            ColunasProdutos += "s.IVAAjustadoImp [" + Produtos.DicionarioColunasGridSefaz("IVAAjustadoImp", "Cadastro") + "],"
            ColunasProdutos += "s.SaidaCST [" + Produtos.DicionarioColunasGridSefaz("SaidaCST", "Cadastro") + "],"
            ColunasProdutos += "s.SaidaCSTECF [" + Produtos.DicionarioColunasGridSefaz("SaidaCSTECF", "Cadastro") + "],"
            ColunasProdutos += "s.CEST [" + Produtos.DicionarioColunasGridSefaz("CEST", "Cadastro") + "],"
            ColunasProdutos += "s.SaidaICMSAliq [" + Produtos.DicionarioColunasGridSefaz("SaidaICMSAliq", "Cadastro") + "],"
            ColunasProdutos += "s.SaidaICMSAliqFCP [" + Produtos.DicionarioColunasGridSefaz("SaidaICMSAliqFCP", "Cadastro") + "],"
            ColunasProdutos += "s.SaidaICMSAliqReducao [" + Produtos.DicionarioColunasGridSefaz("SaidaICMSAliqReducao", "Cadastro") + "],"
            ColunasProdutos += "s.SaidaICMSAliqECF [" + Produtos.DicionarioColunasGridSefaz("SaidaICMSAliqECF", "Cadastro") + "],"
            ColunasProdutos += "s.SaidaLeiICMSFCP [" + Produtos.DicionarioColunasGridSefaz("SaidaLeiICMSFCP", "Cadastro") + "],"
            ColunasProdutos += "s.SaidaLeiICMS [" + Produtos.DicionarioColunasGridSefaz("SaidaLeiICMS", "Cadastro") + "],"
            ' The outbound PIS and COFINS columns come from f again, placed after the state
            ' columns, so grid order mixes the two sources.
            ColunasProdutos += "f.CSTPisSaida [" + Produtos.DicionarioColunasGridFederal("CSTPisSaida") + "],"
            ColunasProdutos += "f.LRealPISAliqSaida [" + Produtos.DicionarioColunasGridFederal("LRealPISAliqSaida") + "],"
            ColunasProdutos += "f.CSTCofinsSaida [" + Produtos.DicionarioColunasGridFederal("CSTCofinsSaida") + "],"
            ColunasProdutos += "f.LRealCOFINSAliqSaida [" + Produtos.DicionarioColunasGridFederal("LRealCOFINSAliqSaida") + "],"
            ColunasProdutos += "f.NatRecPIS [" + Produtos.DicionarioColunasGridFederal("NatRecPIS") + "],"
            ' The last entry has no trailing comma because the FROM clause follows it directly.
            ColunasProdutos += "f.NatRecCOFINS [" + Produtos.DicionarioColunasGridFederal("NatRecCOFINS") + "]"
            '*** FIM ***

            SQL = "SELECT "
            ' Produto and CB lead both branches; in the barcode branch the barcode fills the
            ' Produto position.
            SQL += "p.Produto,"
            SQL += "p.CB,"
            SQL += ColunasProdutos
            ' NOLOCK reads without shared locks, so rows from uncommitted transactions may appear.
            SQL += " FROM Produtos p (NOLOCK)"
            SQL += " LEFT JOIN NCMItem n WITH (NOLOCK)"
            SQL += " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

            '    ICMSFederal
            SQL += " left Join ProdutosFederal f (nolock) "
            ' Only the federal row whose validity period contains DataBase matches, inclusive at
            ' both ends; CDate parses the text and Format turns it into 'yyyy/MM/dd', and an
            ' unparseable date raises an exception caught below.
            SQL += " ON (" & vbTab & "f.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
            SQL += vbTab & vbTab & "and" & vbTab & "f.Produto = p.Produto"
            SQL = SQL & " and  f.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL = SQL & " and  f.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            ' The activity fragment lands inside the ON parentheses, so it narrows the join and
            ' does not drop products from the result.
            SQL += Funcoes.AjustaAtividade(IndAtiv, "f")
            SQL += " )"

            ' Because these conditions sit in a LEFT JOIN, a product with no valid Sefaz row still
            ' appears with nulls, and one with several valid rows (for example one per UF) appears
            ' once per row.
            SQL += " left Join ProdutosSefaz s (nolock) "
            SQL += " ON (" & vbTab & "s.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
            SQL += vbTab & vbTab & "and" & vbTab & "s.Produto = p.Produto"
            SQL = SQL & " and  s.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL = SQL & " and  s.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL += Funcoes.AjustaAtividade(IndAtiv, "s")
            SQL += " )"

            ' An empty LikeInicio adds WHERE 1 = 1. Equal bounds give a prefix match. Different
            ' bounds give a character range on the first letter: "A" and "C" make '[A-C]%', which
            ' matches descriptions starting with A, B or C.
            If LikeInicio.Trim.Length <> 0 Then
                If LikeInicio = LikeFinal Then
                    ' Quotes are doubled so the literal stays closed; %, _ and [ typed by the user
                    ' are left as LIKE wildcards.
                    SQL += " where p.Descricao LIKE '" & Replace(LikeInicio, "'", "''") & "%'"
                Else
                    ' Only the first character of each bound is used: "Arroz" and "Cabo" give
                    ' '[A-C]%'.
                    SQL += " WHERE p.Descricao LIKE '[" & Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                End If
            Else
                SQL += " WHERE 1 = 1"
            End If

            ' This is joined with "and", so it relies on the WHERE opened above.
            If SomenteAtivos Then
                SQL += " and isnull(p.Desativado, 'N') = 'N'"
            End If

            ' Mid keeps at most four characters: "84713012" becomes '8471'; the item filter
            ' applies only when a chapter is given.
            If CapituloNCM.Trim.Length <> 0 Then
                SQL = SQL & " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                If ItemNCM.Trim.Length <> 0 Then
                    SQL = SQL & " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                End If
            End If

            ' Each barcode in ProdutosCB becomes its own row carrying the owning product's data;
            ' the INNER JOIN drops barcodes whose product is not in Produtos.
            If IncluirProdutosCB = True Then

                SQLCB = " SELECT "
                SQLCB += "Produto = c.CB,"
                SQLCB += "p.CB,"
                SQLCB += ColunasProdutos
                SQLCB += " FROM ProdutosCB c (NOLOCK)"
                SQLCB += " INNER JOIN Produtos p (NOLOCK) ON ( c.Produto = p.Produto )"
                SQLCB += " LEFT JOIN NCMItem n WITH (NOLOCK)"
                SQLCB += " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

                '   ICMSFederal
                SQLCB += " left Join ProdutosFederal f (nolock) "
                SQLCB += " ON (" & vbTab & "f.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
                SQLCB += vbTab & vbTab & "and" & vbTab & "f.Produto = p.Produto"
                SQLCB = SQLCB & " and  f.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQLCB = SQLCB & " and  f.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQLCB += Funcoes.AjustaAtividade(IndAtiv, "f")
                SQLCB += " )"

                SQLCB += " left Join ProdutosSefaz s (nolock) "
                SQLCB += " ON (" & vbTab & "s.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
                SQLCB += vbTab & vbTab & "and" & vbTab & "s.Produto = p.Produto"
                SQLCB = SQLCB & " and  s.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQLCB = SQLCB & " and  s.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQLCB += Funcoes.AjustaAtividade(IndAtiv, "s")
                SQLCB += " )"

                ' The filters repeat those of the main SELECT so both branches cover the same set
                ' of products.
                If LikeInicio.Trim.Length <> 0 Then
                    If LikeInicio = LikeFinal Then
                        SQLCB += " where p.Descricao LIKE '" & Replace(LikeInicio, "'", "''") & "%'"
                    Else
                        SQLCB += " WHERE p.Descricao LIKE '[" & Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                    End If
                Else
                    SQLCB += " WHERE 1 = 1"
                End If

                If SomenteAtivos Then
                    SQLCB += " and isnull(p.Desativado, 'N') = 'N'"
                End If

                If CapituloNCM.Trim.Length <> 0 Then
                    SQLCB = SQLCB & " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))

                    If ItemNCM.Trim.Length <> 0 Then
                        SQLCB = SQLCB & " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                    End If
                End If
                ' UNION needs equal column counts and compatible types in both SELECTs, and it
                ' removes rows identical in every column.
                SQL += " UNION " & SQLCB
            End If
            ' The ordering applies to the whole union and resolves through the Apelido alias of
            ' the first SELECT.
            SQL += " order by Apelido"
            Retorno = SQL

            'Aqui vai a lógica para montagem do grid
            cmd.CommandText = SQL
            Dim DataAdapter As New OleDbDataAdapter
            DataAdapter.SelectCommand = cmd
            ' Fill leaves an already open connection open, so DB stays open until the Finally
            ' block.
            DataAdapter.Fill(DataSet, "TabProdutosRevisaoTributaria")
            ' DataMember picks the named table inside the DataSet; the grid generates its columns
            ' from it since they were cleared above.
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosRevisaoTributaria"

        Catch Excecao1 As OleDbException
            ' OleDbException is caught before Exception because it derives from it; in both cases
            ' the caller only receives the returned text.
            MsgBox("Mensagem do Banco de Dados: " & Excecao1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch Excecao2 As Exception
            MsgBox("Mensagem: " & Excecao2.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' This runs after success and after either caught error, so the connection is not left
            ' open between calls.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        ' Returning the statement lets the caller inspect or log exactly what was run.
        Return Retorno
    End Function

End Class

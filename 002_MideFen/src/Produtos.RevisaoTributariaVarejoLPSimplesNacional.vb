' Builds a SELECT over the product register, joined with the federal and Sefaz tax rows in force
' on a reference date, runs it and binds the result to a DataGridView. Both public functions
' follow the same path: assemble a column list, then wrap it in FROM, JOIN and WHERE clauses built
' from the caller's filters. If asked, they UNION a second SELECT that lists each ProdutosCB entry
' with its parent product's data, then order by Apelido, fill the class's DataSet and bind the
' grid. The two functions differ only in which tax columns the list holds. Both rely on
' class-level state (DB, cmd, SQL, DataSet, TSPED, PRD and SomenteAtivos) and leave the finished
' query in the shared SQL field.
Imports System.Data.OleDb

Partial Public Class Produtos

    'OBJETOS PRIVADOS

    'PROPRIEDADES PRODUTOS

#Region "TELAS"

#Region "REVISÃO TRIBUTÁRIA"
    ''' <summary>
    ''' Returns the SQL text it ran, and fills the grid as a side effect. DataBase must be a string
    ''' CDate accepts, since both joins filter on it; an unparseable value throws inside Try, shows
    ''' the generic message box and leaves the result empty. CapituloNCM, ItemNCM and LikeInicio are
    ''' each skipped when blank after trimming. IncluirProdutosCB adds the barcode UNION, and
    ''' IndAtiv is passed to Funcoes.AjustaAtividade for both joins.
    ''' </summary>
    Public Function PopulaGridRevisaoTributariaVarejoLP(ByRef DataGridView1 As DataGridView, ByVal DataBase As String, ByVal CapituloNCM As String, ByVal ItemNCM As String, ByVal LikeInicio As String, ByVal LikeFinal As String, ByVal IncluirProdutosCB As Boolean, ByVal IndAtiv As String) As String
        ' Stays empty if anything throws before the query is fully assembled. A failure during
        ' Fill happens after the assignment, so it still returns the SQL.
        PopulaGridRevisaoTributariaVarejoLP = ""

        Dim CM_UnionProdutosCB As Produtos
        Dim Adapter As OleDbDataAdapter

        Dim ListaDeCamposParaGride As String
        Dim SQL_UnionProdutosCB As String

        Try
            ' Drops columns left from an earlier binding, so the grid's columns come from this
            ' query, whose column set varies with TSPED, PRD and the variant called.
            DataGridView1.Columns.Clear()

            ' DB must be closed on entry, because assigning ConnectionString to an open
            ' OleDbConnection throws, which would land in the generic catch. The Finally block
            ' closes it again, so consecutive calls meet this rule.
            DB.ConnectionString = ConnectionStringSPED
            If (DB.State = ConnectionState.Closed) Then
                DB.Open()
            End If

            ' A second Produtos instance, built from this instance's three connection strings and
            ' used here only to look up column captions.
            CM_UnionProdutosCB = New Produtos(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            'INICIANDO
            SQL_UnionProdutosCB = ""
            ListaDeCamposParaGride = ""

            ' The T-SQL literal '''' is a single apostrophe, so apostrophes in each text column
            ' are shown as spaces; e.g. O'BRIEN becomes O BRIEN. The alias restores the plain
            ' column name, which the final ORDER BY on Apelido depends on.
            ListaDeCamposParaGride += "Apelido = replace(p.Apelido,'''',' '),"
            ListaDeCamposParaGride += "Descricao = replace(p.Descricao,'''',' '),"
            ListaDeCamposParaGride += "DescricaoFiscal = replace(p.DescricaoFiscal,'''',' '),"
            ListaDeCamposParaGride += "UnidadeEstoque = replace(p.UnidadeEstoque,'''',' '),"
            ListaDeCamposParaGride += "UnidadeComercial = replace(p.UnidadeComercial,'''',' '),"
            ' TSPED is tested first. With TSPED = "S" the grid gets Capitulo, Item and NCM
            ' whatever PRD holds; with only PRD = "S" it gets Capitulo and Item; otherwise it gets
            ' none of the three.
            If (TSPED = "S") Then
                ListaDeCamposParaGride += "p.Capitulo,"
                ListaDeCamposParaGride += "p.Item,"
                ListaDeCamposParaGride += "p.NCM,"
            ElseIf (PRD = "S") Then
                ListaDeCamposParaGride += "p.Capitulo,"
                ListaDeCamposParaGride += "p.Item,"
            End If
            ListaDeCamposParaGride += "p.ProdutoReferencialSPED,"
            ' A null Desativado is shown as N, matching how the SomenteAtivos filter below treats
            ' null.
            ListaDeCamposParaGride += "isnull(p.Desativado, 'N') as [Desativado],"

            ' CAMPOS IPI
            ' ----------'
            ListaDeCamposParaGride += "[FederalVigenciaInicio]" & vbTab & "= f.VigenciaInicio,"
            ' Validity dates of the matched ProdutosFederal row. They are null when no federal row
            ' covers the reference date, because the join is a LEFT JOIN that keeps the product
            ' anyway.
            ListaDeCamposParaGride += "[FederalVigenciaFinal]" & vbTab & "= f.VigenciaFinal,"
            ' The caption returned by DicionarioColunasGridFederal goes inside square brackets as
            ' the column alias, so the grid header is whatever that lookup returns for the key.
            ListaDeCamposParaGride += "f.CSTIpi [" & CM_UnionProdutosCB.DicionarioColunasGridFederal("CSTIpi") & "],"
            ListaDeCamposParaGride += "f.IPI [" & CM_UnionProdutosCB.DicionarioColunasGridFederal("IPI") & "],"
            ListaDeCamposParaGride += "f.LeiIPI [" & CM_UnionProdutosCB.DicionarioColunasGridFederal("LeiIPI") & "],"

            ' CAMPOS ICMS SEFAZ
            ' -----------------'
            ListaDeCamposParaGride += "s.UF,"
            ' Each ProdutosSefaz row that passes the join yields its own result row. So a product
            ' with several Sefaz rows valid on the reference date, for example one per UF, appears
            ' once per matching row.
            ListaDeCamposParaGride += "[Sefaz Vigência Início] = s.VigenciaInicio,"
            ListaDeCamposParaGride += "[Sefaz Vigência Final]" & vbTab & " = s.VigenciaFinal,"
            ' Sefaz captions are looked up with the context "Cadastro". This variant reads the
            ' Var-suffixed ICMS columns, while the Simples Nacional variant reads the same names
            ' without the suffix.
            ListaDeCamposParaGride += "s.CSTVar [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("CSTVar", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.ICMSAliqOpeIntVar [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("ICMSAliqOpeIntVar", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.ICMSAliqOpeIntFCPVar [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("ICMSAliqOpeIntFCPVar", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.ICMSReducOpeIntVar [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("ICMSReducOpeIntVar", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.ICMSAliqFinalOpeIntVar [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("ICMSAliqFinalOpeIntVar", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.IVAOpeIntVar [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("IVAOpeIntVar", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.IVAAjustadoVar [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("IVAAjustadoVar", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.IVAAjustadoImpVar [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("IVAAjustadoImpVar", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.LeiICMSOpetIntVar [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("LeiICMSOpetIntVar", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.SaidaCST [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("SaidaCST", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.SaidaCSTECF [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("SaidaCSTECF", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.CEST [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("CEST", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.SaidaICMSAliq [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("SaidaICMSAliq", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.SaidaICMSAliqFCP [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("SaidaICMSAliqFCP", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.SaidaICMSAliqReducao [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("SaidaICMSAliqReducao", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.SaidaICMSAliqECF [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("SaidaICMSAliqECF", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.SaidaLeiICMSFCP [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("SaidaLeiICMSFCP", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.SaidaLeiICMS [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("SaidaLeiICMS", "Cadastro") & "],"

            ' CAMPOS PIS E COFINS
            ' -------------------'
            ListaDeCamposParaGride += "f.CSTPisLP [" & CM_UnionProdutosCB.DicionarioColunasGridFederal("CSTPISLP") & "],"
            ' PIS and COFINS columns come from the same ProdutosFederal row as the IPI fields, so
            ' they share its validity window.
            ListaDeCamposParaGride += "f.CSTPisSaidaLP [" & CM_UnionProdutosCB.DicionarioColunasGridFederal("CSTPISSaidaLP") & "],"
            ListaDeCamposParaGride += "f.LPresPISAliq [" & CM_UnionProdutosCB.DicionarioColunasGridFederal("LPresPISAliq") & "],"
            ListaDeCamposParaGride += "f.CSTCofinsLP [" & CM_UnionProdutosCB.DicionarioColunasGridFederal("CSTCOFINSLP") & "],"
            ListaDeCamposParaGride += "f.CSTCofinsSaidaLP [" & CM_UnionProdutosCB.DicionarioColunasGridFederal("CSTCOFINSSaidaLP") & "],"
            ListaDeCamposParaGride += "f.LPresCOFINSAliq [" & CM_UnionProdutosCB.DicionarioColunasGridFederal("LPresCOFINSAliq") & "],"
            ListaDeCamposParaGride += "f.LeiCOFINS [" & CM_UnionProdutosCB.DicionarioColunasGridFederal("LeiCOFINS") & "],"
            ListaDeCamposParaGride += "f.NatRecPIS [" & CM_UnionProdutosCB.DicionarioColunasGridFederal("NatRecPIS") & "],"
            ' The last item has no trailing comma because the list is followed directly by FROM,
            ' so a column added after it must move the comma. The same list is reused in the
            ' barcode SELECT, which keeps both halves of the UNION at the same column count and
            ' order.
            ListaDeCamposParaGride += "f.NatRecCOFINS [" & CM_UnionProdutosCB.DicionarioColunasGridFederal("NatRecCOFINS") & "]"

            ' SQL is a class-level field; it is overwritten here, not appended to.
            SQL = "SELECT "
            ' Produto and CB lead both SELECTs. In the barcode branch the first position holds
            ' c.CB, so UNION pairs it with p.Produto under the name Produto.
            SQL += "p.Produto,"
            SQL += "p.CB,"
            SQL += ListaDeCamposParaGride
            SQL += " FROM Produtos p (NOLOCK)"
            SQL += " LEFT JOIN NCMItem n WITH (NOLOCK)"
            SQL += " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

            SQL += " left Join ProdutosFederal f (nolock) "
            ' A federal row must share the product's cnpjcpfMandatorio as well as its code; rows
            ' carrying a different cnpjcpfMandatorio are not joined.
            SQL += " ON (" & vbTab & "f.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
            SQL += vbTab & vbTab & "and" & vbTab & "f.Produto = p.Produto"
            ' Validity is inclusive at both ends, so a row whose VigenciaInicio or VigenciaFinal
            ' equals the reference date still matches. The date is reformatted as yyyy/MM/dd and
            ' passed through Funcoes.aspas at each of its uses.
            SQL += " and  f.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL += " and  f.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            ' Whatever Funcoes.AjustaAtividade returns for IndAtiv and alias f lands inside the ON
            ' clause, before the closing parenthesis. There it can only narrow which federal row
            ' joins; it never removes products from a LEFT JOIN result.
            SQL += Funcoes.AjustaAtividade(IndAtiv, "f")
            SQL += " )"
            ' Sefaz rows are matched by the same rules as federal ones: cnpjcpfMandatorio, product
            ' code, a window containing the reference date and the AjustaAtividade condition for
            ' alias s.
            SQL += " left Join ProdutosSefaz s (nolock) "
            SQL += " ON (" & vbTab & "s.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
            SQL += vbTab & vbTab & "and" & vbTab & "s.Produto = p.Produto"
            SQL += " and  s.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL += " and  s.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL += Funcoes.AjustaAtividade(IndAtiv, "s")
            SQL += " )"

            ' Only LikeInicio decides whether a description filter applies; when it is blank,
            ' LikeFinal is ignored.
            If (LikeInicio.Trim.Length <> 0) Then
                If (LikeInicio = LikeFinal) Then
                    ' Equal bounds give a prefix search, with apostrophes doubled for the SQL
                    ' literal; e.g. "AGUA" in both yields LIKE 'AGUA%'.
                    SQL += " where p.Descricao LIKE '" & Replace(LikeInicio, "'", "''") & "%'"
                Else
                    ' When the bounds differ they form a bracket character range on the first
                    ' letter of the description. For example, "A" and "C" give '[A-C]%', which
                    ' matches descriptions starting with A, B or C. Only the first character of
                    ' each bound is used.
                    SQL += " WHERE p.Descricao LIKE '[" & Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                End If
            Else
                ' An always-true condition, so each later filter can start with "and" whether or
                ' not a description filter was added.
                SQL += " WHERE 1 = 1"
            End If

            ' This is appended with "and", so it joins the WHERE clause opened above. A null
            ' Desativado counts as active.
            If (SomenteAtivos = True) Then
                SQL += " and isnull(p.Desativado, 'N') = 'N'"
            End If

            If (CapituloNCM.Trim.Length <> 0) Then
                ' Only the first four characters of CapituloNCM are compared; e.g. "84713012"
                ' filters on capitulo '8471'. ItemNCM is looked at only when a chapter is given.
                SQL += " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))

                If (ItemNCM.Trim.Length <> 0) Then
                    ' The item is likewise cut to its first four characters before comparing.
                    SQL += " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                End If

            End If

            'INICIANDO SQL "PRODUTOS CB"
            'SE O PARAMETRO PARA IMPORTAR PRODUTOS CB, ETÁ ATIVADO...
            If (IncluirProdutosCB = True) Then

                'SQL DE PRODUTOS CB
                SQL_UnionProdutosCB = " SELECT "
                ' Each ProdutosCB row becomes a grid row whose Produto column holds its CB value.
                ' All other columns, including CB itself and the tax data, come from the parent
                ' product p.
                SQL_UnionProdutosCB += "Produto = c.CB,"
                SQL_UnionProdutosCB += "p.CB,"
                SQL_UnionProdutosCB += ListaDeCamposParaGride

                SQL_UnionProdutosCB += " FROM ProdutosCB c (NOLOCK)"
                ' The INNER JOIN drops ProdutosCB entries whose Produto has no row in Produtos.
                ' The filters below test the parent product's description, status and NCM, not the
                ' barcode row.
                SQL_UnionProdutosCB += " INNER JOIN Produtos p (NOLOCK) ON ( c.Produto = p.Produto )"
                SQL_UnionProdutosCB += " LEFT JOIN NCMItem n WITH (NOLOCK)"
                SQL_UnionProdutosCB += " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

                SQL_UnionProdutosCB += " left Join ProdutosFederal f (nolock) "
                SQL_UnionProdutosCB += " ON (" & vbTab & "f.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
                SQL_UnionProdutosCB += vbTab & vbTab & "and" & vbTab & "f.Produto = p.Produto"
                SQL_UnionProdutosCB += " and  f.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_UnionProdutosCB += " and  f.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_UnionProdutosCB += Funcoes.AjustaAtividade(IndAtiv, "f")
                SQL_UnionProdutosCB += " )"
                SQL_UnionProdutosCB += " left Join ProdutosSefaz s (nolock) "
                SQL_UnionProdutosCB += " ON (" & vbTab & "s.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
                SQL_UnionProdutosCB += vbTab & vbTab & "and" & vbTab & "s.Produto = p.Produto"
                SQL_UnionProdutosCB += " and  s.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_UnionProdutosCB += " and  s.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_UnionProdutosCB += Funcoes.AjustaAtividade(IndAtiv, "s")
                SQL_UnionProdutosCB += " )"

                If (LikeInicio.Trim.Length <> 0) Then
                    If (LikeInicio = LikeFinal) Then
                        SQL_UnionProdutosCB += " where p.Descricao LIKE '" & Replace(LikeInicio, "'", "''") & "%'"
                    Else
                        SQL_UnionProdutosCB += " WHERE p.Descricao LIKE '[" & Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                    End If
                Else
                    SQL_UnionProdutosCB += " WHERE 1 = 1"
                End If

                If (SomenteAtivos = True) Then
                    SQL_UnionProdutosCB += " and isnull(p.Desativado, 'N') = 'N'"
                End If

                If (CapituloNCM.Trim.Length <> 0) Then
                    SQL_UnionProdutosCB += " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))

                    If (ItemNCM.Trim.Length <> 0) Then
                        SQL_UnionProdutosCB += " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                    End If

                End If

                ' UNION, unlike UNION ALL, removes rows that are identical in every column.
                SQL += " UNION " & SQL_UnionProdutosCB
            End If

            ' The ORDER BY applies to the whole UNION and sorts by the Apelido alias of the first
            ' SELECT. Barcode rows carry their parent's Apelido and therefore sort beside it.
            SQL += " order by Apelido"

            PopulaGridRevisaoTributariaVarejoLP = SQL

            ' Only the CommandText of the class-level cmd is changed here.
            cmd.CommandText = SQL
            Adapter = New OleDbDataAdapter
            Adapter.SelectCommand = cmd
            ' Fill writes into the table TabProdutosRevisaoTributaria of the class-level DataSet;
            ' both variants use this name.
            Adapter.Fill(DataSet, "TabProdutosRevisaoTributaria")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosRevisaoTributaria"

        Catch ex As OleDbException
            ' Errors are shown to the user and not rethrown, so the caller sees a failure only
            ' through the returned string.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            ' Runs on success and on failure, leaving DB closed so the next call can assign its
            ' ConnectionString.
            If (DB.State = ConnectionState.Open) Then
                DB.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Follows the same path as PopulaGridRevisaoTributariaVarejoLP: same joins, filters, barcode
    ''' UNION, ordering and target table. Only the tax columns differ: the non-Var ICMS fields and
    ''' CSTInd from ProdutosSefaz plus f.CSTPisSaida, with no validity-date, UF, IPI or COFINS
    ''' columns.
    ''' </summary>
    Public Function PopulaGridRevisaoTributariaSimplesNacional(ByRef DataGridView1 As DataGridView, ByVal DataBase As String, ByVal CapituloNCM As String, ByVal ItemNCM As String, ByVal LikeInicio As String, ByVal LikeFinal As String, ByVal IncluirProdutosCB As Boolean, ByVal IndAtiv As String) As String
        PopulaGridRevisaoTributariaSimplesNacional = ""

        Dim CM_UnionProdutosCB As Produtos
        Dim Adapter As OleDbDataAdapter

        Dim ListaDeCamposParaGride As String
        Dim SQL_UnionProdutosCB As String

        Try
            DataGridView1.Columns.Clear()

            DB.ConnectionString = ConnectionStringSPED
            If (DB.State = ConnectionState.Closed) Then
                DB.Open()
            End If

            CM_UnionProdutosCB = New Produtos(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            'INICIANDO
            SQL_UnionProdutosCB = ""
            ListaDeCamposParaGride = ""

            ' Same apostrophe-to-space replacement as the LP variant. These leading columns and
            ' the TSPED/PRD choice below match it exactly.
            ListaDeCamposParaGride += "Apelido = replace(p.Apelido,'''',' '),"
            ListaDeCamposParaGride += "Descricao = replace(p.Descricao,'''',' '),"
            ListaDeCamposParaGride += "DescricaoFiscal = replace(p.DescricaoFiscal,'''',' '),"
            ListaDeCamposParaGride += "UnidadeEstoque = replace(p.UnidadeEstoque,'''',' '),"
            ListaDeCamposParaGride += "UnidadeComercial = replace(p.UnidadeComercial,'''',' '),"
            If (TSPED = "S") Then
                ListaDeCamposParaGride += "p.Capitulo,"
                ListaDeCamposParaGride += "p.Item,"
                ListaDeCamposParaGride += "p.NCM,"
            ElseIf (PRD = "S") Then
                ListaDeCamposParaGride += "p.Capitulo,"
                ListaDeCamposParaGride += "p.Item,"
            End If
            ListaDeCamposParaGride += "p.ProdutoReferencialSPED,"
            ListaDeCamposParaGride += "isnull(p.Desativado, 'N') as [Desativado],"

            ' CAMPOS ICMS SEFAZ
            ' -----------------'
            ListaDeCamposParaGride += "s.CSTInd [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("CSTInd", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.ICMSAliqOpeInt [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("ICMSAliqOpeInt", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.ICMSAliqOpeIntFCP [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("ICMSAliqOpeIntFCP", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.ICMSReducOpeInt [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("ICMSReducOpeInt", "Cadastro") & "],"
            ListaDeCamposParaGride += "s.ICMSAliqFinalOpeInt [" & CM_UnionProdutosCB.DicionarioColunasGridSefaz("ICMSAliqFinalOpeInt", "Cadastro") & "],"
            ' The single federal column, and the last in the list, so it carries no trailing
            ' comma. It is null when no ProdutosFederal row covers the reference date.
            ListaDeCamposParaGride += "f.CSTPisSaida [" & CM_UnionProdutosCB.DicionarioColunasGridFederal("CSTPisSaida") & "]"

            ' Overwrites the shared SQL field; the text from here to the ORDER BY is built the
            ' same way as in the LP variant.
            SQL = "SELECT "
            SQL += "p.Produto,"
            SQL += "p.CB,"
            SQL += ListaDeCamposParaGride
            SQL += " FROM Produtos p (NOLOCK)"
            SQL += " LEFT JOIN NCMItem n WITH (NOLOCK)"
            SQL += " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

            SQL += " left Join ProdutosFederal f (nolock) "
            SQL += " ON (" & vbTab & "f.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
            SQL += vbTab & vbTab & "and" & vbTab & "f.Produto = p.Produto"
            SQL += " and  f.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL += " and  f.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL += Funcoes.AjustaAtividade(IndAtiv, "f")
            SQL += " )"
            SQL += " left Join ProdutosSefaz s (nolock) "
            SQL += " ON (" & vbTab & "s.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
            SQL += vbTab & vbTab & "and" & vbTab & "s.Produto = p.Produto"
            SQL += " and  s.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL += " and  s.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL += Funcoes.AjustaAtividade(IndAtiv, "s")
            SQL += " )"

            If (LikeInicio.Trim.Length <> 0) Then
                If (LikeInicio = LikeFinal) Then
                    ' Same description filter as the LP variant: equal bounds give a prefix LIKE,
                    ' differing bounds a first-letter range, and a blank LikeInicio gives none.
                    SQL += " where p.Descricao LIKE '" & Replace(LikeInicio, "'", "''") & "%'"
                Else
                    SQL += " WHERE p.Descricao LIKE '[" & Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                End If
            Else
                SQL += " WHERE 1 = 1"
            End If

            If (SomenteAtivos = True) Then
                SQL += " and isnull(p.Desativado, 'N') = 'N'"
            End If

            If (CapituloNCM.Trim.Length <> 0) Then
                ' Chapter and item are again cut to their first four characters.
                SQL += " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))

                If (ItemNCM.Trim.Length <> 0) Then
                    SQL += " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                End If

            End If

            'INICIANDO SQL "PRODUTOS CB"
            'SE O PARAMETRO PARA IMPORTAR PRODUTOS CB, ETÁ ATIVADO...
            If (IncluirProdutosCB = True) Then

                'SQL DE PRODUTOS CB
                SQL_UnionProdutosCB = " SELECT "
                ' Barcode rows reuse this variant's shorter column list, keeping the UNION's
                ' column counts equal.
                SQL_UnionProdutosCB += "Produto = c.CB,"
                SQL_UnionProdutosCB += "p.CB,"
                SQL_UnionProdutosCB += ListaDeCamposParaGride

                SQL_UnionProdutosCB += " FROM ProdutosCB c (NOLOCK)"
                SQL_UnionProdutosCB += " INNER JOIN Produtos p (NOLOCK) ON ( c.Produto = p.Produto )"
                SQL_UnionProdutosCB += " LEFT JOIN NCMItem n WITH (NOLOCK)"
                SQL_UnionProdutosCB += " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

                SQL_UnionProdutosCB += " left Join ProdutosFederal f (nolock) "
                SQL_UnionProdutosCB += " ON (" & vbTab & "f.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
                SQL_UnionProdutosCB += vbTab & vbTab & "and" & vbTab & "f.Produto = p.Produto"
                SQL_UnionProdutosCB += " and  f.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_UnionProdutosCB += " and  f.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_UnionProdutosCB += Funcoes.AjustaAtividade(IndAtiv, "f")
                SQL_UnionProdutosCB += " )"
                SQL_UnionProdutosCB += " left Join ProdutosSefaz s (nolock) "
                SQL_UnionProdutosCB += " ON (" & vbTab & "s.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
                SQL_UnionProdutosCB += vbTab & vbTab & "and" & vbTab & "s.Produto = p.Produto"
                SQL_UnionProdutosCB += " and  s.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_UnionProdutosCB += " and  s.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_UnionProdutosCB += Funcoes.AjustaAtividade(IndAtiv, "s")
                SQL_UnionProdutosCB += " )"

                If (LikeInicio.Trim.Length <> 0) Then
                    If (LikeInicio = LikeFinal) Then
                        SQL_UnionProdutosCB += " where p.Descricao LIKE '" & Replace(LikeInicio, "'", "''") & "%'"
                    Else
                        SQL_UnionProdutosCB += " WHERE p.Descricao LIKE '[" & Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                    End If
                Else
                    SQL_UnionProdutosCB += " WHERE 1 = 1"
                End If

                If (SomenteAtivos = True) Then
                    SQL_UnionProdutosCB += " and isnull(p.Desativado, 'N') = 'N'"
                End If

                If (CapituloNCM.Trim.Length <> 0) Then
                    SQL_UnionProdutosCB += " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))

                    If (ItemNCM.Trim.Length <> 0) Then
                        SQL_UnionProdutosCB += " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                    End If

                End If

                SQL += " UNION " & SQL_UnionProdutosCB
            End If

            SQL += " order by Apelido"

            ' The SQL is returned even if the Fill below fails.
            PopulaGridRevisaoTributariaSimplesNacional = SQL

            cmd.CommandText = SQL
            Adapter = New OleDbDataAdapter
            Adapter.SelectCommand = cmd
            ' Same DataSet table as the LP variant.
            Adapter.Fill(DataSet, "TabProdutosRevisaoTributaria")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosRevisaoTributaria"

        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            ' Closes DB whatever happened, since it must be closed before the next call assigns
            ' its ConnectionString.
            If (DB.State = ConnectionState.Open) Then
                DB.Close()
            End If

        End Try

    End Function

#End Region

#End Region

End Class

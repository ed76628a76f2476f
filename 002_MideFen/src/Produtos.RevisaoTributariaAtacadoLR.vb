' Builds and runs a product tax-review query, binds its rows to a grid and returns the SQL text it
' ran. The single method assembles a SELECT that joins Produtos to its federal (ProdutosFederal)
' and state (ProdutosSefaz) tax rows valid on a base date, filters them by description range,
' active flag and NCM chapter/item, and can UNION in barcode rows from ProdutosCB. The shared
' connection DB, the command cmd, the DataSet and the SQL field all live outside this method. The
' method opens DB when it is closed and closes it in Finally.
Imports System.Data
Imports System.Data.OleDb

Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Partial Public Class Produtos

    ''' <summary>
    ''' Returns the generated SQL once it has been assigned at the end of the build, or "" if an
    ''' error occurs before that point. The grid is filled as a side effect. DataBase must convert
    ''' with CDate. CapituloNCM and ItemNCM are read as their first four characters.
    ''' </summary>
    Public Function PopulaGridRevisaoTributariaAtacadoLR(ByRef DataGridView1 As DataGridView, DataBase as String , CapituloNCM As String, ItemNCM As String, LikeInicio As String, LikeFinal As String, IncluirProdutosCB As Boolean, IndAtiv as String ) as String

        Dim result as String = ""

        Try

            ' Removes the previous columns so the grid takes its columns from this result set,
            ' whose shape varies with TSPED and PRD.
            DataGridView1.Columns.Clear()

            ' The connection string is set on every call, before the State check, so DB always
            ' targets the SPED database while this query runs.
            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' A separate Produtos instance is built only to reach DicionarioColunasGridFederal and
            ' DicionarioColunasGridSefaz, which supply the grid header labels used below.
            Dim Produtos = New Produtos(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            Dim SQL_CB As String =  ""
            Dim SQL_Campos As String =   ""

            ' Doubling apostrophes keeps the user text inside the quoted LIKE literal. For
            ' example, D'Ouro becomes D''Ouro.
            Dim LikeInicioSQL As String = Replace(LikeInicio, "'", "''")
            Dim LikeFinalSQL As String = Replace(LikeFinal, "'", "''")

            ' In T-SQL '''' is one apostrophe, so apostrophes in these text columns come back as
            ' spaces. The alias Apelido is what the final ORDER BY sorts on.
            SQL_Campos &= "Apelido = replace(p.Apelido,'''',' '),"
            SQL_Campos &= "Descricao = replace(p.Descricao,'''',' '),"
            SQL_Campos &= "DescricaoFiscal = replace(p.DescricaoFiscal,'''',' '),"
            SQL_Campos &= "UnidadeEstoque = replace(p.UnidadeEstoque,'''',' '),"
            SQL_Campos &= "UnidadeComercial = replace(p.UnidadeComercial,'''',' '),"

            ' When TSPED is "S", Capitulo, Item and NCM are added. Otherwise, when PRD is "S",
            ' only Capitulo and Item are added. If neither is "S", none of the three appears.
            If Me.TSPED = "S" Then
                SQL_Campos &= "p.Capitulo,"
                SQL_Campos &= "p.Item,"
                SQL_Campos &= "p.NCM,"
            ElseIf PRD = "S" Then
                SQL_Campos &= "p.Capitulo,"
                SQL_Campos &= "p.Item,"
            End If

            SQL_Campos &= "p.ProdutoReferencialSPED,"
            SQL_Campos &= "isnull(p.Desativado, 'N') as [Desativado],"

            SQL_Campos &= "[Federal Vigência Inicio]" & vbTab &    "= f.VigenciaInicio,"
            SQL_Campos &= "[Federal Vigência Final]" & vbTab &    "= f.VigenciaFinal,"

            ' Each bracketed alias becomes the grid header for that column, taken from the federal
            ' dictionary by field name.
            SQL_Campos &= "f.CSTIpi [" & Produtos.DicionarioColunasGridFederal("CSTIpi") & "],"
            SQL_Campos &= "f.IPI [" & Produtos.DicionarioColunasGridFederal("IPI") & "],"
            SQL_Campos &= "f.LeiIPI [" & Produtos.DicionarioColunasGridFederal("LeiIPI") & "],"

            SQL_Campos &= "f.CSTPIS [" & Produtos.DicionarioColunasGridFederal("CSTPIS") & "],"
            SQL_Campos &= "f.LRealPISAliq [" & Produtos.DicionarioColunasGridFederal("LRealPISAliq") & "],"
            SQL_Campos &= "f.LRealPISMonofasico [" & Produtos.DicionarioColunasGridFederal("LRealPISMonofasico") & "],"

            SQL_Campos &= "f.CSTCofins [" & Produtos.DicionarioColunasGridFederal("CSTCofins") & "],"
            SQL_Campos &= "f.LRealCOFINSAliq [" & Produtos.DicionarioColunasGridFederal("LRealCOFINSAliq") & "],"
            SQL_Campos &= "f.LRealCOFINSMonofasico [" & Produtos.DicionarioColunasGridFederal("LRealCOFINSMonofasico") & "],"
            SQL_Campos &= "f.LeiCOFINS [" & Produtos.DicionarioColunasGridFederal("LeiCOFINS") & "],"

            SQL_Campos &= "s.UF,"
            SQL_Campos &= "[Sefaz Vigência Inicio] = s.VigenciaInicio,"
            SQL_Campos &= "[Sefaz Vigência Final]" & vbTab &    "= s.VigenciaFinal,"

            ' The Sefaz labels are looked up with the extra key "Cadastro".
            SQL_Campos &= "s.CST [" & Produtos.DicionarioColunasGridSefaz("CST", "Cadastro") & "],"
            SQL_Campos &= "s.ICMSAliqOpeIntAtc [" & Produtos.DicionarioColunasGridSefaz("ICMSAliqOpeIntAtc", "Cadastro") & "],"
            SQL_Campos &= "s.ICMSAliqOpeIntFCPAtc [" & Produtos.DicionarioColunasGridSefaz("ICMSAliqOpeIntFCPAtc", "Cadastro") & "],"
            SQL_Campos &= "s.ICMSReducOpeIntAtc [" & Produtos.DicionarioColunasGridSefaz("ICMSReducOpeIntAtc", "Cadastro") & "],"
            SQL_Campos &= "s.ICMSAliqFinalOpeIntAtc [" & Produtos.DicionarioColunasGridSefaz("ICMSAliqFinalOpeIntAtc", "Cadastro") & "],"
            SQL_Campos &= "s.IVAOpeIntAtc [" & Produtos.DicionarioColunasGridSefaz("IVAOpeIntAtc", "Cadastro") & "],"
            SQL_Campos &= "s.IVAAjustadoAtc [" & Produtos.DicionarioColunasGridSefaz("IVAAjustadoAtc", "Cadastro") & "],"
            SQL_Campos &= "s.IVAAjustadoImpAtc [" & Produtos.DicionarioColunasGridSefaz("IVAAjustadoImpAtc", "Cadastro") & "],"
            SQL_Campos &= "s.LeiICMSOpetIntAtc [" & Produtos.DicionarioColunasGridSefaz("LeiICMSOpetIntAtc", "Cadastro") & "],"

            SQL_Campos &= "s.SaidaCST [" & Produtos.DicionarioColunasGridSefaz("SaidaCST", "Cadastro") & "],"
            SQL_Campos &= "s.SaidaCSTECF [" & Produtos.DicionarioColunasGridSefaz("SaidaCSTECF", "Cadastro") & "],"

            SQL_Campos &= "s.CEST [" & Produtos.DicionarioColunasGridSefaz("CEST", "Cadastro") & "],"

            SQL_Campos &= "s.SaidaICMSAliq [" & Produtos.DicionarioColunasGridSefaz("SaidaICMSAliq", "Cadastro") & "],"
            SQL_Campos &= "s.SaidaICMSAliqFCP [" & Produtos.DicionarioColunasGridSefaz("SaidaICMSAliqFCP", "Cadastro") & "],"
            SQL_Campos &= "s.SaidaICMSAliqReducao [" & Produtos.DicionarioColunasGridSefaz("SaidaICMSAliqReducao", "Cadastro") & "],"
            SQL_Campos &= "s.SaidaICMSAliqECF [" & Produtos.DicionarioColunasGridSefaz("SaidaICMSAliqECF", "Cadastro") & "],"

            SQL_Campos &= "s.SaidaLeiICMSFCP [" & Produtos.DicionarioColunasGridSefaz("SaidaLeiICMSFCP", "Cadastro") & "],"
            SQL_Campos &= "s.SaidaLeiICMS [" & Produtos.DicionarioColunasGridSefaz("SaidaLeiICMS", "Cadastro") & "],"

            SQL_Campos &= "f.CSTPisSaida [" & Produtos.DicionarioColunasGridFederal("CSTPisSaida") & "],"
            SQL_Campos &= "f.LRealPISAliqSaida [" & Produtos.DicionarioColunasGridFederal("LRealPISAliqSaida") & "],"
            SQL_Campos &= "f.CSTCofinsSaida [" & Produtos.DicionarioColunasGridFederal("CSTCofinsSaida") & "],"
            SQL_Campos &= "f.LRealCOFINSAliqSaida [" & Produtos.DicionarioColunasGridFederal("LRealCOFINSAliqSaida") & "],"

            SQL_Campos &= "f.NatRecPIS [" & Produtos.DicionarioColunasGridFederal("NatRecPIS") & "],"
            SQL_Campos &= "f.NatRecCOFINS [" & Produtos.DicionarioColunasGridFederal("NatRecCOFINS") & "]"

            ' SQL_Campos is reused unchanged by the barcode SELECT, so both halves of the UNION
            ' keep the same column count and order.
            SQL = "SELECT "
            SQL &= "p.Produto,"
            SQL &= "p.CB,"
            SQL &= SQL_Campos
            SQL &= " FROM Produtos p (NOLOCK)"
            SQL &= " LEFT JOIN NCMItem n WITH (NOLOCK)"
            SQL &= " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"


            ' A LEFT JOIN keeps products with no federal row valid on the base date; their tax
            ' columns come back NULL. If more than one federal row matches, the product appears
            ' once per match.
            SQL &= " left Join ProdutosFederal f (nolock) "
            SQL &= " ON (" & vbTab & "f.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
            SQL &= vbTab & vbTab & "and" & vbTab & "f.Produto = p.Produto"
            ' CDate parses DataBase with the current culture and formats it as yyyy/MM/dd. The
            ' row's validity window must contain that day at both ends.
            SQL &= " and  f.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  f.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))

            ' The text returned by AjustaAtividade is placed inside the ON parentheses, so it
            ' becomes part of the join condition for alias f.
            SQL &= Funcoes.AjustaAtividade(IndAtiv, "f")

            SQL &= " )"

            SQL &= " left Join ProdutosSefaz s (nolock) "
            SQL &= " ON (" & vbTab & "s.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
            SQL &= vbTab & vbTab & "and" & vbTab & "s.Produto = p.Produto"
            SQL &= " and  s.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  s.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))

            SQL &= Funcoes.AjustaAtividade(IndAtiv, "s")

            SQL &= " )"

            ' A description filter is applied only when LikeInicio holds non-blank text.
            If LikeInicio.Trim.Length <> 0 Then
                ' With equal bounds the whole text is a prefix. For example, Arroz gives LIKE
                ' 'Arroz%'.
                If LikeInicio = LikeFinal Then
                    SQL &= " where p.Descricao LIKE '" & LikeInicioSQL & "%'"
                Else
                    ' With different bounds only the first letter of each bound is used as a
                    ' character range. For example, Açúcar and Café give LIKE '[A-C]%'.
                    SQL &= " WHERE " & "p.Descricao LIKE '" & "[" & Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                End If
            Else
                ' WHERE 1 = 1 lets every later filter start with " and" whether or not the
                ' description filter was written.
                SQL &= " WHERE 1 = 1"
            End If

            ' This condition starts with AND, so it relies on the WHERE written above.
            If SomenteAtivos = True Then
                SQL &= " and isnull(p.Desativado, 'N') = 'N'"
            End If

            ' The trimmed length is used as a Boolean, so any non-blank chapter turns the filter
            ' on. The item filter is applied only inside it, so an item without a chapter is
            ' ignored.
            If CapituloNCM.Trim.Length Then
                ' Only the first four characters are compared. For example, 220300 becomes 2203.
                SQL &= " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                If ItemNCM.Trim.Length Then
                    SQL &= " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                End If
            End If

            ' The barcode half repeats the joins and filters of the main query, so it finds the
            ' same products by the same rules.
            If IncluirProdutosCB Then

                SQL_CB = " SELECT "
                ' Each barcode row shows the code from ProdutosCB in the Produto column. Its tax
                ' data still comes through p.Produto, the parent product.
                SQL_CB &= "Produto = c.CB,"
                SQL_CB &= "p.CB,"
                SQL_CB &= SQL_Campos
                SQL_CB &= " FROM ProdutosCB c (NOLOCK)"
                ' The INNER JOIN drops barcodes whose product is missing from Produtos.
                SQL_CB &= " INNER JOIN Produtos p (NOLOCK) ON ( c.Produto = p.Produto )"
                SQL_CB &= " LEFT JOIN NCMItem n WITH (NOLOCK)"
                SQL_CB &= " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"


                SQL_CB &= " left Join ProdutosFederal f (nolock) "
                SQL_CB &= " ON (" & vbTab & "f.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
                SQL_CB &= vbTab & vbTab & "and" & vbTab & "f.Produto = p.Produto"
                SQL_CB &= " and  f.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_CB &= " and  f.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))

                SQL_CB &= Funcoes.AjustaAtividade(IndAtiv, "f")


                SQL_CB &= " )"

                SQL_CB &= " left Join ProdutosSefaz s (nolock) "
                SQL_CB &= " ON (" & vbTab & "s.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
                SQL_CB &= vbTab & vbTab & "and" & vbTab & "s.Produto = p.Produto"
                SQL_CB &= " and  s.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_CB &= " and  s.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))

                SQL_CB &= Funcoes.AjustaAtividade(IndAtiv, "s")

                SQL_CB &= " )"

                If LikeInicio.Trim.Length <> 0 Then
                    If LikeInicio = LikeFinal Then
                        SQL_CB &= " where p.Descricao LIKE '" & LikeInicioSQL & "%'"
                    Else
                        SQL_CB &= " WHERE " & "p.Descricao LIKE '" & "[" & Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                    End If
                Else
                    SQL_CB &= " WHERE 1 = 1"
                End If

                If SomenteAtivos = True Then
                    SQL_CB &= " and isnull(p.Desativado, 'N') = 'N'"
                End If

                If CapituloNCM.Trim.Length Then
                    SQL_CB &= " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                    If ItemNCM.Trim.Length Then
                        SQL_CB &= " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                    End If
                End If

                ' UNION also removes rows that are identical across both halves.
                SQL &= " UNION " & SQL_CB

            End If

            ' This ORDER BY follows the UNION, so it sorts the combined rows by the Apelido alias.
            SQL &= " order by Apelido"

            ' VB names ignore case, so this assigns the local result that the method returns.
            Result = SQL

            cmd.CommandText = SQL

            Dim adapter As New OleDbDataAdapter

            adapter.SelectCommand = cmd

            ' The rows go into the DataSet table named TabProdutosRevisaoTributaria, and the grid
            ' binds to it by DataMember.
            adapter.Fill(DataSet, "TabProdutosRevisaoTributaria")

            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosRevisaoTributaria"

        Catch sqlEx As OleDbException

            ' Errors are shown in a message box and not rethrown. The caller still gets result,
            ' which holds the SQL if the failure came after it was assigned.
            MsgBox("Mensagem do Banco de Dados: " & sqlEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception

            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally

            ' DB is closed whether or not the query succeeded, including when it was already open
            ' before this method ran.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

        return result

    End Function

End Class

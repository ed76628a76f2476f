' Builds and runs a query that lists each product with the federal (IPI, PIS, COFINS) and Sefaz
' (ICMS) tax data valid on a given date, then binds the result to a DataGridView for review. One
' method assembles a shared column list, appends it to a product query and, optionally, to a
' second query keyed by the ProdutosCB table, and joins the two with UNION. It relies on
' connection, command, SQL and DataSet members of the partial class: the connection is opened at
' the start and closed in Finally, and the command's positional parameters are cleared before and
' after. Errors are shown in a message box and are not rethrown.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Produtos

#Region "CAMPOS"

    '********************* PRODUTOS
    '********************* FEDERAL

    '*********************

#End Region

    ''' <summary>
    ''' Returns the generated SQL text once it has been built, or an empty string if an exception
    ''' occurs before that point; DataBase must be convertible by CDate, and LikeFinal matters only
    ''' when LikeInicio is not blank.
    ''' </summary>
    Public Function PopulaGridRevisaoTributariaAtacadoLP(ByRef DataGridView1 As DataGridView, ByVal DataBase As String, ByVal CapituloNCM As String, ByVal ItemNCM As String, LikeInicio As String, LikeFinal As String, IncluirProdutosCB As Boolean, IndAtiv As String) As String
        Dim ErrorMessage As String = ""

        Try
            DataGridView1.Columns.Clear()
            ' The command is shared, and its "?" parameters are matched by position, so leftovers
            ' from an earlier call would shift every value added below.
            cmd.Parameters.Clear()

            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' This instance is used only to look up the grid captions that become the bracketed
            ' column aliases.
            Dim Produtos As New MideFen.Produtos(Me.ConnectionStringMYGASGER, Me.ConnectionStringCENTRALIZADOR, Me.ConnectionStringSPED)

            Dim SqlCNT As String = ""
            Dim selectCNT As String = ""

            ' Single quotes inside the text columns become spaces in the grid output.
            selectCNT &= "Apelido = replace(p.Apelido,'''',' '),"
            selectCNT &= "Descricao = replace(p.Descricao,'''',' '),"
            selectCNT &= "DescricaoFiscal = replace(p.DescricaoFiscal,'''',' '),"
            selectCNT &= "UnidadeEstoque = replace(p.UnidadeEstoque,'''',' '),"
            selectCNT &= "UnidadeComercial = replace(p.UnidadeComercial,'''',' '),"
            ' The NCM columns depend on the class flags: TSPED = "S" adds Capitulo, Item and NCM,
            ' otherwise PRD = "S" adds only Capitulo and Item, and otherwise neither is added.
            ' Both UNION branches reuse selectCNT, so they always have matching column lists.
            If Me.TSPED = "S" Then
                selectCNT &= "p.Capitulo,"
                selectCNT &= "p.Item,"
                selectCNT &= "p.NCM,"
            ElseIf PRD = "S" Then
                selectCNT &= "p.Capitulo,"
                selectCNT &= "p.Item,"
            End If
            selectCNT &= "p.ProdutoReferencialSPED,"
            selectCNT &= "isnull(p.Desativado, 'N') as [Desativado],"
            selectCNT &= "[Federal Vigência Início]" & vbTab & "= f.VigenciaInicio,"
            selectCNT &= "[Federal Vigência Final]" & vbTab & "= f.VigenciaFinal,"


            ' Each alias comes from the captions dictionary, so a key missing there makes the
            ' whole method fail before any query runs.
            selectCNT &= "f.CSTIpi [" & Produtos.DicionarioColunasGridFederal("CSTIpi2") & "],"
            selectCNT &= "f.IPI [" & Produtos.DicionarioColunasGridFederal("IPI") & "],"
            selectCNT &= "f.LeiIPI [" & Produtos.DicionarioColunasGridFederal("LeiIPI2") & "],"

            ' The Sefaz captions are looked up with the "Cadastro" context as the second argument.
            selectCNT &= "s.UF,"
            selectCNT &= "[Sefaz Vigência Início] = s.VigenciaInicio,"
            selectCNT &= "[Sefaz Vigêencia Final] = s.VigenciaFinal,"
            selectCNT &= "s.CST [" & Produtos.DicionarioColunasGridSefaz("CST", "Cadastro") & "],"
            selectCNT &= "s.ICMSAliqOpeIntAtc [" & Produtos.DicionarioColunasGridSefaz("ICMSAliqOpeIntAtc", "Cadastro") & "],"
            selectCNT &= "s.ICMSAliqOpeIntFCPAtc [" & Produtos.DicionarioColunasGridSefaz("ICMSAliqOpeIntFCPAtc", "Cadastro") & "],"
            selectCNT &= "s.ICMSReducOpeIntAtc [" & Produtos.DicionarioColunasGridSefaz("ICMSReducOpeIntAtc", "Cadastro") & "],"
            selectCNT &= "s.ICMSAliqFinalOpeIntAtc [" & Produtos.DicionarioColunasGridSefaz("ICMSAliqFinalOpeIntAtc", "Cadastro") & "],"
            selectCNT &= "s.IVAOpeIntAtc [" & Produtos.DicionarioColunasGridSefaz("IVAOpeIntAtc", "Cadastro") & "],"
            selectCNT &= "s.IVAAjustadoAtc [" & Produtos.DicionarioColunasGridSefaz("IVAAjustadoAtc", "Cadastro") & "],"
            selectCNT &= "s.IVAAjustadoImpAtc [" & Produtos.DicionarioColunasGridSefaz("IVAAjustadoImpAtc", "Cadastro") & "],"
            selectCNT &= "s.LeiICMSOpetIntAtc [" & Produtos.DicionarioColunasGridSefaz("LeiICMSOpetIntAtc", "Cadastro") & "],"
            selectCNT &= "s.SaidaCST [" & Produtos.DicionarioColunasGridSefaz("SaidaCST", "Cadastro") & "],"
            selectCNT &= "s.SaidaCSTECF [" & Produtos.DicionarioColunasGridSefaz("SaidaCSTECF", "Cadastro") & "],"
            selectCNT &= "s.CEST [" & Produtos.DicionarioColunasGridSefaz("CEST", "Cadastro") & "],"
            selectCNT &= "s.SaidaICMSAliq [" & Produtos.DicionarioColunasGridSefaz("SaidaICMSAliq", "Cadastro") & "],"
            selectCNT &= "s.SaidaICMSAliqFCP [" & Produtos.DicionarioColunasGridSefaz("SaidaICMSAliqFCP", "Cadastro") & "],"
            selectCNT &= "s.SaidaICMSAliqReducao [" & Produtos.DicionarioColunasGridSefaz("SaidaICMSAliqReducao", "Cadastro") & "],"
            selectCNT &= "s.SaidaICMSAliqECF [" & Produtos.DicionarioColunasGridSefaz("SaidaICMSAliqECF", "Cadastro") & "],"
            selectCNT &= "s.SaidaLeiICMSFCP [" & Produtos.DicionarioColunasGridSefaz("SaidaLeiICMSFCP", "Cadastro") & "],"
            selectCNT &= "s.SaidaLeiICMS [" & Produtos.DicionarioColunasGridSefaz("SaidaLeiICMS", "Cadastro") & "],"

            selectCNT &= "f.CSTPisLP [" & Produtos.DicionarioColunasGridFederal("CSTPISLP") & "],"
            selectCNT &= "f.CSTPisSaidaLP [" & Produtos.DicionarioColunasGridFederal("CSTPISSaidaLP") & "],"
            selectCNT &= "f.LPresPISAliq [" & Produtos.DicionarioColunasGridFederal("LPresPISAliq") & "],"

            selectCNT &= "f.CSTCofinsLP [" & Produtos.DicionarioColunasGridFederal("CSTCOFINSLP") & "],"
            selectCNT &= "f.CSTCofinsSaidaLP [" & Produtos.DicionarioColunasGridFederal("CSTCOFINSSaidaLP") & "],"
            selectCNT &= "f.LPresCOFINSAliq [" & Produtos.DicionarioColunasGridFederal("LPresCOFINSAliq") & "],"

            selectCNT &= "f.LeiCOFINS [" & Produtos.DicionarioColunasGridFederal("LeiCOFINS") & "],"
            selectCNT &= "f.NatRecPIS [" & Produtos.DicionarioColunasGridFederal("NatRecPIS") & "],"
            selectCNT &= "f.NatRecCOFINS [" & Produtos.DicionarioColunasGridFederal("NatRecCOFINS") & "]"

            ' Produto and CB come first; in the ProdutosCB branch the same positions hold the
            ' barcode and p.CB.
            SQL = "SELECT "
            SQL &= "p.Produto,"
            SQL &= "p.CB,"
            SQL &= selectCNT

            SQL &= " FROM Produtos p (NOLOCK)"

            SQL &= " LEFT JOIN NCMItem n WITH (NOLOCK)"
            SQL &= " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

            ' LEFT JOIN keeps products that have no federal row for the date, and those products
            ' show nulls in the federal columns.
            SQL &= " left Join ProdutosFederal f (nolock) "
            SQL &= " ON (" & vbTab & "f.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
            SQL &= vbTab & vbTab & "and" & vbTab & "f.Produto = p.Produto"
            ' The reference date is formatted as yyyy/MM/dd and compared inclusively against both
            ' bounds. For example, DataBase "15/03/2024" matches a row valid from 2024/01/01 to
            ' 2024/12/31 but not one ending on 2024/03/14.
            SQL &= " and  f.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  f.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            ' Whatever activity condition Funcoes.AjustaAtividade builds for IndAtiv is appended
            ' inside the ON clause for alias f.
            SQL &= Funcoes.AjustaAtividade(IndAtiv, "f")
            SQL &= " )"

            ' The Sefaz rows are matched by the same owner, product, date and activity rules as
            ' the federal rows.
            SQL &= " left Join ProdutosSefaz s (nolock) "
            SQL &= " ON (" & vbTab & "s.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
            SQL &= vbTab & vbTab & "and" & vbTab & "s.Produto = p.Produto"
            SQL &= " and  s.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  s.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= Funcoes.AjustaAtividade(IndAtiv, "s")
            SQL &= " )"

            ' A blank LikeInicio means no description filter, and the WHERE 1 = 1 below lets each
            ' later filter start with " and".
            If LikeInicio.Trim.Length <> 0 Then
                If LikeInicio = LikeFinal Then
                    ' When the bounds are equal, the whole text is used as a prefix. For example,
                    ' "ARR" matches descriptions starting with ARR.
                    SQL &= " where p.Descricao LIKE ? + '%'"
                    cmd.Parameters.AddWithValue("?", LikeInicio)
                Else
                    ' When the bounds differ, only their first characters form a T-SQL character
                    ' range. For example, "Arroz" and "Feijao" give '[A-F]%'.
                    SQL &= " WHERE p.Descricao LIKE '[' + ? + '-' + ? + ']%'"
                    cmd.Parameters.AddWithValue("?", Mid(LikeInicio, 1, 1))
                    cmd.Parameters.AddWithValue("?", Mid(LikeFinal, 1, 1))
                End If
            Else
                SQL &= " WHERE 1 = 1"
            End If

            ' SomenteAtivos treats a null Desativado as 'N', so those products count as active.
            If Me.SomenteAtivos Then
                SQL &= " and isnull(p.Desativado, 'N') = 'N'"
            End If

            ' Chapter and item are cut to their first four characters, and the item filter applies
            ' only when a chapter is given.
            If CapituloNCM.Trim.Length <> 0 Then
                SQL &= " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                If ItemNCM.Trim.Length <> 0 Then
                    SQL &= " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                End If
            End If

            ' This second query repeats the joins and filters for each barcode in ProdutosCB, so
            ' every barcode appears as its own row carrying its product's tax data.
            If IncluirProdutosCB Then
                SqlCNT = " SELECT "
                SqlCNT &= "Produto = c.CB,"
                SqlCNT &= "p.CB,"
                SqlCNT &= selectCNT

                SqlCNT &= " FROM ProdutosCB c (NOLOCK)"
                SqlCNT &= " INNER JOIN Produtos p (NOLOCK) ON ( c.Produto = p.Produto )"

                SqlCNT &= " LEFT JOIN NCMItem n WITH (NOLOCK)"
                SqlCNT &= " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"


                SqlCNT &= " left Join ProdutosFederal f (nolock) "
                SqlCNT &= " ON (" & vbTab & "f.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
                SqlCNT &= vbTab & vbTab & "and" & vbTab & "f.Produto = p.Produto"
                SqlCNT &= " and  f.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SqlCNT &= " and  f.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SqlCNT &= Funcoes.AjustaAtividade(IndAtiv, "f")
                SqlCNT &= " )"

                SqlCNT &= " left Join ProdutosSefaz s (nolock) "
                SqlCNT &= " ON (" & vbTab & "s.cnpjcpfMandatorio" & vbTab & "= p.cnpjcpfMandatorio"
                SqlCNT &= vbTab & vbTab & "and" & vbTab & "s.Produto = p.Produto"
                SqlCNT &= " and  s.VigenciaInicio" & vbTab & "<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SqlCNT &= " and  s.VigenciaFinal" & vbTab & ">= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SqlCNT &= Funcoes.AjustaAtividade(IndAtiv, "s")
                SqlCNT &= " )"

                ' These parameters are added after the first query's parameters, which matches
                ' their order in the combined text once the UNION is appended.
                If LikeInicio.Trim.Length <> 0 Then
                    If LikeInicio = LikeFinal Then
                        SqlCNT &= " where p.Descricao LIKE ? + '%'"
                        cmd.Parameters.AddWithValue("?", LikeInicio)
                    Else
                        SqlCNT &= " WHERE p.Descricao LIKE '[' + ? + '-' + ? + ']%'"
                        cmd.Parameters.AddWithValue("?", Mid(LikeInicio, 1, 1))
                        cmd.Parameters.AddWithValue("?", Mid(LikeFinal, 1, 1))
                    End If
                Else
                    SqlCNT &= " WHERE 1 = 1"
                End If

                If Me.SomenteAtivos Then
                    SqlCNT &= " and isnull(p.Desativado, 'N') = 'N'"
                End If

                If CapituloNCM.Trim.Length <> 0 Then
                    SqlCNT &= " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                    If ItemNCM.Trim.Length <> 0 Then
                        SqlCNT &= " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                    End If
                End If

                ' UNION, rather than UNION ALL, drops rows that are identical across both
                ' branches.
                SQL &= " UNION " & SqlCNT
            End If

            ' The ordering applies to the combined result, sorting by the Apelido alias of the
            ' cleaned column.
            SQL &= " order by Apelido"

            ' The SQL is captured before execution, so the caller receives it even when the query
            ' itself fails.
            ErrorMessage = SQL


            cmd.CommandText = SQL
            Dim da As New OleDb.OleDbDataAdapter
            da.SelectCommand = cmd
            ' Fill loads the rows into the named table of the shared DataSet, and the grid then
            ' binds to that table through DataMember.
            da.Fill(DataSet, "TabProdutosRevisaoTributaria")

            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosRevisaoTributaria"


        Catch ex As System.Data.OleDb.OleDbException
            ' Database errors and other errors are reported differently but both are swallowed
            ' here, so the caller cannot tell success from failure by the return value.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM DE ERRO")
        Finally
            ' Clearing the parameters again leaves the shared command empty for the next user,
            ' whether or not the query succeeded.
            If cmd IsNot Nothing Then
                cmd.Parameters.Clear()
            End If
            ' The connection is closed only if it is open, so a failed Open does not raise a
            ' second error here.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        Return ErrorMessage
    End Function

End Class

' Builds a product listing query in a fixed column layout, fills a table in the shared data set
' with it and binds the given grid to that table. It relies on shared class state: the DB
' connection, the cmd command, the SQL string, the DataSet and the SomenteAtivos flag. Federal and
' state tax rows are joined only when their validity window covers the reference date. Errors are
' shown in message boxes rather than thrown.
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Produtos

    Public Function PopulaGridLayoutArius(ByRef DataGridView1 As DataGridView, ByVal DataBase As String, ByVal CapituloNCM As String, ByVal ItemNCM As String, LikeInicio As String, LikeFinal As String, IndAtiv As String) As String

        ' The result is the generated SQL text, which stays empty if building the query fails.
        PopulaGridLayoutArius = ""

        Try
            ' Clears the columns so the grid rebuilds them from the new data source's schema.
            DataGridView1.Columns.Clear()

            DB.ConnectionString = ConnectionStringSPED
            ' Opens the shared connection only when it is closed, so an open one is reused.
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            Dim Campos As String
            Dim cT As String

            Campos = ""
            cT = ""

            ' Replaces single quotes in the description with spaces, so the output text carries no
            ' quote characters.
            cT += "Descricao = replace(p.Descricao,'''',' '),"
            cT += " '0' + s.SaidaCSTECF [ST_VENDA],"

            ' Maps the sale tax code to one letter. Any unlisted code, or NULL when no state row
            ' matched, yields 'O'.
            cT += "  CASE WHEN SaidaCSTECF ='00' THEN 'T'"
            cT += "   WHEN SaidaCSTECF ='60' THEN 'F'"
            cT += "	WHEN SaidaCSTECF ='40' THEN 'I'"
            cT += "	WHEN SaidaCSTECF ='41' THEN 'N'"
            cT += "	WHEN SaidaCSTECF ='50' THEN 'S'"
            cT += "	WHEN SaidaCSTECF ='51' THEN 'D'"
            cT += " ELSE 'O' END [TRIBUTACAO_VENDA],"

            cT += " s.SaidaICMSAliqECF [ICMS_VENDA],"
            cT += " 0 [REDUCAO_VENDA],"
            cT += "  n.capitulo + n.item [NCM],"
            cT += " 'P' [TIPO_IVA],"
            cT += " s.IVAOpeInt [IVA],"
            ' Maps the PIS output code in the same way. Unlisted or missing codes give 'N'.
            cT += " CASE WHEN CSTPisSaida ='01' THEN '6'"
            cT += " WHEN CSTPisSaida ='02' THEN '6'"
            cT += " WHEN CSTPisSaida ='03' THEN '6'"
            cT += " WHEN CSTPisSaida ='04' THEN '3'"
            cT += " WHEN CSTPisSaida ='05' THEN '4'"
            cT += " WHEN CSTPisSaida ='06' THEN '5'"
            cT += " WHEN CSTPisSaida ='07' THEN '0'"
            cT += " WHEN CSTPisSaida ='08' THEN '1'"
            cT += " WHEN CSTPisSaida ='09' THEN '2'"
            cT += " ELSE 'N' END [INCIDE_PISCOFINS],"
            cT += " f.CSTPisSaida [MONOFASICO],"
            cT += " s.CEST [CEST] "

            SQL = "SELECT "
            SQL += "p.Produto [PLU] ,"
            SQL += "p.CB [EAN],"

            SQL += cT

            SQL += " FROM Produtos p (NOLOCK)"

            SQL += " LEFT JOIN NCMItem n WITH (NOLOCK)"
            SQL += " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

            SQL += " left Join ProdutosFederal f (nolock) "
            SQL += " ON (	f.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL += "		and	f.Produto = p.Produto"

            ' Keeps the date range in the ON clause so the LEFT JOIN still returns products that
            ' have no valid federal row. Their federal columns come back NULL.
            SQL += " and  f.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL += " and  f.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))

            SQL += Funcoes.AjustaAtividade(IndAtiv, "f")
            SQL += " )"

            SQL += " left Join ProdutosSefaz s (nolock) "
            SQL += " ON (	s.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL += "		and	s.Produto = p.Produto"

            SQL += " and  s.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL += " and  s.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))

            SQL += Funcoes.AjustaAtividade(IndAtiv, "s")

            SQL += " )"

            ' When both bounds are equal, the whole text is a prefix match. Otherwise only the
            ' first letters form a range, so "A" and "Cx" give LIKE '[A-C]%'. An empty start
            ' writes "where 1 = 1" so each later filter can begin with "and".
            If Not LikeInicio.Trim.Length = 0 Then
                If LikeInicio = LikeFinal Then
                    SQL = SQL & " where p.Descricao LIKE '" & Replace(LikeInicio, "'", "''") & "%'"
                Else
                    SQL = SQL & " WHERE p.Descricao LIKE '[" & Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                End If
            Else
                SQL += " where 1 = 1"
            End If
            ' A NULL Desativado counts as active.
            If SomenteAtivos Then
                SQL += " and isnull(p.Desativado, 'N') = 'N'"
            End If
            ' Only the first four characters are used. The item filter applies only when a chapter
            ' is given.
            If Not CapituloNCM.Trim.Length = 0 Then
                SQL += " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                If Not ItemNCM.Trim.Length = 0 Then
                    SQL += " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                End If
            End If

            SQL += " order by Apelido"

            ' Sets the return value before execution, so the caller gets the text even if Fill
            ' fails.
            PopulaGridLayoutArius = SQL
            cmd.CommandText = SQL

            Dim da As New OleDbDataAdapter()

            da.SelectCommand = cmd

            da.Fill(DataSet, "TabProdutosRevisaoTributaria")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosRevisaoTributaria"

        Catch exOLE As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & exOLE.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Closes the connection whether or not the query succeeded.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Function

End Class

' Looks up a product in Produtos from a code typed or read by the caller. The code is tried in a
' fixed fallback order: as a literal service code, as a number, then as a barcode through
' ProdutosCB. Each lookup fills the product number and description through ByRef arguments and
' sets Cod_Servico, or fills a DataSet in the PLU variant. All methods share the class members DB,
' cmd, SQL and RS, so they are not reentrant. Each opens DB if closed, reuses cmd for every query,
' and closes DB in Finally. Errors are shown in a message box instead of being thrown.
Imports System.Data.OleDb
Imports Ionic.Utils.Zip

Partial Public Class NFServico

    Private Sub DefineParametroCodigo(ByVal Valor As String)
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@Codigo", If(Valor, String.Empty))
    End Sub

    ''' <summary>
    ''' Tries three lookups and stops at the first hit: exact CodigoServico, then the numeric value
    ''' of the code on TipoItem '9' rows, then a barcode in ProdutosCB on TipoItem '9' products.
    ''' Returns True on a hit, with Produto, DescricaoProduto and Cod_Servico set; on a miss the
    ''' ByRef arguments keep the caller's values.
    ''' </summary>
    Public Function BuscaProdutoCodigoServico(ByVal Codigo As String, ByRef Produto As String, ByRef DescricaoProduto As String, ByVal IND_OPER As String) As Boolean
        Dim EncontrouProduto As Boolean = False

        Try
            ' DB is closed in Finally whether or not it was open on entry, so a caller that had
            ' the connection open finds it closed afterwards.
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            'BUSCA DO CODIGO DE SERVICO LIVRE
            SQL = "SELECT Produto, Descricao,CodigoServico FROM Produtos WITH (NOLOCK)"
            SQL += " WHERE CodigoServico = ?"
            ' isnull maps a NULL Desativado to 'S', so only rows explicitly marked 'N' count as
            ' active.
            SQL += " and isnull(Desativado,'S') = 'N'"
            cmd.CommandText = SQL
            DefineParametroCodigo(Codigo)
            RS = cmd.ExecuteReader
            ' Only the first row is read; without ORDER BY, the row returned when several products
            ' share the code is left to the database.
            If RS.Read Then
                Produto = RS("Produto").ToString.Trim
                DescricaoProduto = RS("Descricao").ToString.Trim
                Cod_Servico = RS("CodigoServico").ToString.Trim
                EncontrouProduto = True
            End If
            RS.Close()

            'BUSCA DO CODIGO DE SERVICO LAYOUT
            If Not EncontrouProduto Then
                ' This stage compares against a number instead of the text, so a code with leading
                ' zeros or trailing text can still match.
                SQL = "SELECT Produto, Descricao, CodigoServico  FROM Produtos WITH (NOLOCK)"
                ' Val parses leading digits and ignores the rest, e.g. "0123" gives 123 and the
                ' clause "CodigoServico =123"; "7A" gives 7; text with no leading digits gives 0.
                ' Invariant culture keeps the decimal point as "." in the SQL text.
                SQL += " WHERE CodigoServico =" & Val(Codigo).ToString(System.Globalization.CultureInfo.InvariantCulture)
                SQL += " AND TipoItem = '9'"
                SQL += " and isnull(Desativado,'S') = 'N'"
                cmd.CommandText = SQL
                cmd.CommandText = SQL
                ' This statement has no "?" marker, so the parameter left by the first query is
                ' removed before executing.
                cmd.Parameters.Clear()
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Produto = RS("Produto").ToString.Trim
                    DescricaoProduto = RS("Descricao").ToString.Trim
                    Cod_Servico = RS("CodigoServico").ToString.Trim
                    EncontrouProduto = True
                    RS.Close()
                    ' Returning inside Try still runs Finally, so the connection is closed on this
                    ' path too.
                    Return EncontrouProduto
                End If
                RS.Close()
            End If

            'BUSCA DO CODIGO DE BARRAS
            If Not EncontrouProduto Then
                ' Joins each barcode row to its product, so a product with several barcodes is
                ' found by any of them.
                SQL = "SELECT b.Produto, b.Descricao, CodigoServico  FROM ProdutosCB a WITH (NOLOCK), Produtos b WITH (NOLOCK)"
                SQL += " WHERE a.Produto = b.Produto"
                SQL += " AND b.TipoItem = '9'"
                SQL += " AND a.CB = ?"
                SQL += " and isnull(Desativado,'S') = 'N'"

                cmd.CommandText = SQL
                DefineParametroCodigo(Codigo)
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Produto = RS("Produto").ToString.Trim
                    DescricaoProduto = RS("Descricao").ToString.Trim
                    Cod_Servico = RS("CodigoServico").ToString.Trim
                    EncontrouProduto = True
                    RS.Close()
                    Return EncontrouProduto
                End If
                RS.Close()
            End If


        Catch ex As Exception
            ' The exception is swallowed after the message; the return value is whatever
            ' EncontrouProduto held when the error occurred, normally False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return EncontrouProduto
    End Function

    ''' <summary>
    ''' Fills the "Tabela" table of the caller's DataSet with every matching product, ordered by
    ''' Produto, using the same three-stage fallback. Each later stage runs only while Tables(0) is
    ''' still empty, so the DataSet should arrive empty or with "Tabela" as its first table.
    ''' </summary>
    Public Sub BuscaCodigosServicoPLU(ByVal Codigo As String, ByRef Produto As String, ByRef DescricaoProduto As String, ByRef dataset As DataSet, ByVal IND_OPER As String)
        Dim da As OleDbDataAdapter

        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            da = New OleDbDataAdapter
            Dim coluna_PLU As String = ""

            ' IND_OPER "1" or PRD "N" switches every stage to the CodigoServicoPrestados column,
            ' both for matching and in the selected columns.
            If IND_OPER = "1" Or PRD = "N" Then
                coluna_PLU = "CodigoServicoPrestados"
            Else
                coluna_PLU = "CodigoServico"
            End If

            'BUSCA DO CODIGO DE SERVICO LAYOUT
            SQL = "SELECT Produto, Descricao," & coluna_PLU & " FROM Produtos WITH (NOLOCK)"
            ' LIKE treats the code as a pattern, so the caller can pass wildcards such as "%" to
            ' list several products.
            SQL += " WHERE " & coluna_PLU & " like ?"
            ' When PRD is "N", deactivated products are listed as well.
            If Not PRD = "N" Then
                SQL += " and isnull(Desativado,'S') = 'N'"
            End If
            SQL += " order by Produto "
            cmd.CommandText = SQL
            DefineParametroCodigo(Codigo)
            da.SelectCommand = cmd
            ' Fill appends rows to "Tabela", creating it if absent; the empty check below relies
            ' on it being Tables(0).
            da.Fill(dataset, "Tabela")
            If dataset.Tables(0).Rows.Count = 0 Then
                SQL = "SELECT Produto, Descricao," & coluna_PLU & " FROM Produtos WITH (NOLOCK)"
                ' The numeric value is written into the pattern without quotes, e.g. "0123" gives
                ' "like 123", so the database converts between number and text for the comparison.
                SQL += " WHERE " & coluna_PLU & " like " & Val(Codigo).ToString(System.Globalization.CultureInfo.InvariantCulture)
                SQL += " AND TipoItem = '9'"
                If Not PRD = "N" Then
                    SQL += " and isnull(Desativado,'S') = 'N'"
                End If
                SQL += " order by Produto "
                cmd.CommandText = SQL
                cmd.Parameters.Clear()
                da.SelectCommand = cmd
                da.Fill(dataset, "Tabela")
            End If

            'BUSCA DO CODIGO DE BARRAS
            If dataset.Tables(0).Rows.Count = 0 Then
                SQL = "SELECT b.Produto, b.Descricao, " & coluna_PLU & "   FROM ProdutosCB a WITH (NOLOCK), Produtos b WITH (NOLOCK)"
                SQL += " WHERE a.Produto = b.Produto"
                SQL += " AND b.TipoItem = '9'"
                SQL += " AND a.CB like ?"
                If Not PRD = "N" Then
                    SQL += " and isnull(Desativado,'S') = 'N'"
                End If
                SQL += " order by Produto "
                cmd.CommandText = SQL
                DefineParametroCodigo(Codigo)
                da.SelectCommand = cmd
                da.Fill(dataset, "Tabela")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same three-stage search as BuscaProdutoCodigoServico, but matches and returns
    ''' CodigoServicoPrestados instead of CodigoServico.
    ''' </summary>
    Public Function BuscaProdutoCodigoServicoPrestados(ByVal Codigo As String, ByRef Produto As String, ByRef DescricaoProduto As String, ByVal IND_OPER As String) As Boolean
        Dim EncontrouProduto As Boolean = False

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            'BUSCA DO CODIGO DE SERVICO PRESTADOS
            SQL = "SELECT Produto, Descricao,CodigoServicoPrestados FROM Produtos WITH (NOLOCK)"
            SQL += " WHERE CodigoServicoPrestados = ?"
            SQL += " and isnull(Desativado,'S') = 'N'"
            cmd.CommandText = SQL
            DefineParametroCodigo(Codigo)
            RS = cmd.ExecuteReader
            If RS.Read Then
                Produto = RS("Produto").ToString.Trim
                DescricaoProduto = RS("Descricao").ToString.Trim
                Cod_Servico = RS("CodigoServicoPrestados").ToString.Trim
                EncontrouProduto = True
            End If
            RS.Close()

            'BUSCA DO CODIGO DE SERVICO PRESTADOS
            If Not EncontrouProduto Then
                SQL = "SELECT Produto, Descricao, CodigoServicoPrestados  FROM Produtos WITH (NOLOCK)"
                SQL += " WHERE CodigoServicoPrestados =" & Val(Codigo).ToString(System.Globalization.CultureInfo.InvariantCulture)
                ' Concatenating the integer 9 yields "TipoItem = 9", a numeric literal rather than
                ' the quoted '9' used in BuscaProdutoCodigoServico.
                SQL += " AND TipoItem = " & 9
                SQL += " and isnull(Desativado,'S') = 'N'"
                cmd.CommandText = SQL
                cmd.Parameters.Clear()
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Produto = RS("Produto").ToString.Trim
                    DescricaoProduto = RS("Descricao").ToString.Trim
                    Cod_Servico = RS("CodigoServicoPrestados").ToString.Trim
                    EncontrouProduto = True
                    RS.Close()
                    Return EncontrouProduto
                End If
                RS.Close()
            End If

            'BUSCA DO CODIGO DE BARRAS
            If Not EncontrouProduto Then
                SQL = "SELECT b.Produto, b.Descricao, b.CodigoServicoPrestados  FROM ProdutosCB a WITH (NOLOCK), Produtos b WITH (NOLOCK)"
                SQL += " WHERE a.Produto = b.Produto"
                SQL += " AND b.TipoItem = " & 9
                SQL += " AND a.CB = ?"
                SQL += " and isnull(Desativado,'S') = 'N'"

                cmd.CommandText = SQL
                DefineParametroCodigo(Codigo)
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Produto = RS("Produto").ToString.Trim
                    DescricaoProduto = RS("Descricao").ToString.Trim
                    Cod_Servico = RS("CodigoServicoPrestados").ToString.Trim
                    EncontrouProduto = True
                    RS.Close()
                    Return EncontrouProduto
                End If
                RS.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return EncontrouProduto
    End Function

    ''' <summary>
    ''' Searches by CodigoServicoPrestados like the previous method, but Cod_Servico receives the
    ''' product's CodigoServico, so the caller gets the regular service code for a product found by
    ''' its provided-services code.
    ''' </summary>
    Public Function BuscaProdutoCodigoServicoPrestadosGISS(ByVal Codigo As String, ByRef Produto As String, ByRef DescricaoProduto As String, ByVal IND_OPER As String) As Boolean
        Dim EncontrouProduto As Boolean = False

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            'BUSCA DO CODIGO DE SERVICO PRESTADOS
            SQL = "SELECT Produto, Descricao,CodigoServico FROM Produtos WITH (NOLOCK)"
            SQL += " WHERE CodigoServicoPrestados = ?"
            SQL += " and isnull(Desativado,'S') = 'N'"
            cmd.CommandText = SQL
            DefineParametroCodigo(Codigo)
            RS = cmd.ExecuteReader
            If RS.Read Then
                Produto = RS("Produto").ToString.Trim
                DescricaoProduto = RS("Descricao").ToString.Trim
                ' The value read here is CodigoServico, not the column used in the WHERE clause.
                Cod_Servico = RS("CodigoServico").ToString.Trim
                EncontrouProduto = True
            End If
            RS.Close()

            'BUSCA DO CODIGO DE SERVICO PRESTADOS
            If Not EncontrouProduto Then
                SQL = "SELECT Produto, Descricao, CodigoServico  FROM Produtos WITH (NOLOCK)"
                SQL += " WHERE CodigoServicoPrestados =" & Val(Codigo).ToString(System.Globalization.CultureInfo.InvariantCulture)
                SQL += " AND TipoItem = " & 9
                SQL += " and isnull(Desativado,'S') = 'N'"
                cmd.CommandText = SQL
                cmd.Parameters.Clear()
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Produto = RS("Produto").ToString.Trim
                    DescricaoProduto = RS("Descricao").ToString.Trim
                    Cod_Servico = RS("CodigoServico").ToString.Trim
                    EncontrouProduto = True
                    RS.Close()
                    Return EncontrouProduto
                End If
                RS.Close()
            End If

            'BUSCA DO CODIGO DE BARRAS
            If Not EncontrouProduto Then
                SQL = "SELECT b.Produto, b.Descricao, b.CodigoServico  FROM ProdutosCB a WITH (NOLOCK), Produtos b WITH (NOLOCK)"
                SQL += " WHERE a.Produto = b.Produto"
                SQL += " AND b.TipoItem = " & 9
                SQL += " AND a.CB = ?"
                SQL += " and isnull(Desativado,'S') = 'N'"

                cmd.CommandText = SQL
                DefineParametroCodigo(Codigo)
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Produto = RS("Produto").ToString.Trim
                    DescricaoProduto = RS("Descricao").ToString.Trim
                    Cod_Servico = RS("CodigoServico").ToString.Trim
                    RS.Close()
                    EncontrouProduto = True
                    Return EncontrouProduto
                End If
                RS.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return EncontrouProduto
    End Function

    ''' <summary>
    ''' Tries the barcode first, then branches on the code's form. None of these queries filters on
    ''' Desativado, so deactivated products can be returned.
    ''' </summary>
    Public Function BuscaProdutoCodigoServicoOLD(ByVal Codigo As String, ByRef Produto As String, ByRef DescricaoProduto As String) As Boolean
        Dim EncontrouProduto As Boolean = False

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            'BUSCA DO CODIGO DE BARRAS
            SQL = "SELECT b.Produto, b.Descricao, CodigoServico  FROM ProdutosCB a WITH (NOLOCK), Produtos b WITH (NOLOCK)"
            SQL += " WHERE a.Produto = b.Produto"
            SQL += " AND b.TipoItem = " & 9
            SQL += " AND a.CB = ?"

            cmd.CommandText = SQL
            DefineParametroCodigo(Codigo)
            RS = cmd.ExecuteReader
            If RS.Read Then
                Produto = RS("Produto").ToString.Trim
                DescricaoProduto = RS("Descricao").ToString.Trim
                Cod_Servico = RS("CodigoServico").ToString.Trim
                EncontrouProduto = True
                RS.Close()
                Return EncontrouProduto
            End If
            RS.Close()

            'BUSCA DO CODIGO DE SERVICO LIVRE
            If Codigo.IndexOf(".") >= 0 Then
                SQL = "SELECT Produto, Descricao,CodigoServico FROM Produtos WITH (NOLOCK)"
                SQL += " WHERE Apelido = ?"
                cmd.CommandText = SQL
                DefineParametroCodigo(Codigo)
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Produto = RS("Produto").ToString.Trim
                    DescricaoProduto = RS("Descricao").ToString.Trim
                    Cod_Servico = RS("CodigoServico").ToString.Trim
                    EncontrouProduto = True
                End If
                RS.Close()
            Else
                'BUSCA DO CODIGO DE SERVICO LAYOUT
                SQL = "SELECT Produto, Descricao, CodigoServico  FROM Produtos WITH (NOLOCK)"
                ' e.g. "14" gives "CodigoServico =14"; Val's Double is concatenated with the
                ' default formatting.
                SQL += " WHERE CodigoServico =" & Val(Codigo)
                SQL += " AND TipoItem = " & 9
                cmd.CommandText = SQL
                cmd.Parameters.Clear()
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Produto = RS("Produto").ToString.Trim
                    DescricaoProduto = RS("Descricao").ToString.Trim
                    Cod_Servico = RS("CodigoServico").ToString.Trim
                    EncontrouProduto = True
                End If
                RS.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return EncontrouProduto
    End Function

    ''' <summary>
    ''' Returns the first product whose CodigoServicoPrestados equals the code exactly, without
    ''' numeric or barcode fallback and without checking Desativado.
    ''' </summary>
    Public Function BuscaDescricaoProdutosCodigoServicoPrestados(ByVal CodigoLayout As String, ByRef Produto As String) As Boolean
        Dim EncontrouProdutos As Boolean = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT Produto FROM Produtos WITH (NOLOCK)"
            SQL += " WHERE CodigoServicoPrestados= ?"
            cmd.CommandText = SQL
            DefineParametroCodigo(CodigoLayout)
            RS = cmd.ExecuteReader
            If RS.Read Then
                Produto = RS("Produto").ToString.Trim
                EncontrouProdutos = True
            End If
            RS.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return EncontrouProdutos
    End Function

    ''' <summary>
    ''' Matches CodigoServico exactly, but only for products without a CodigoServicoPrestados, so
    ''' products already tied to a provided-services code are not returned here.
    ''' </summary>
    Public Function BuscaDescricaoProdutosCodigoServico(ByVal CodigoLayout As String, ByRef Produto As String) As Boolean
        Dim EncontrouProdutos As Boolean = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT Produto FROM Produtos WITH (NOLOCK)"
            SQL += " WHERE CodigoServico= ?"
            ' NULL becomes '' before measuring; SQL Server's LEN ignores trailing spaces, so an
            ' all-blank value also counts as empty.
            SQL += " and len(isnull(CodigoServicoPrestados,'')) = 0 "
            cmd.CommandText = SQL
            DefineParametroCodigo(CodigoLayout)
            RS = cmd.ExecuteReader
            If RS.Read Then
                Produto = RS("Produto").ToString.Trim
                EncontrouProdutos = True
            End If
            RS.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return EncontrouProdutos
    End Function

    ''' <summary>
    ''' Exact Apelido lookup that returns both the product number and its description; a miss leaves
    ''' both ByRef arguments unchanged.
    ''' </summary>
    Public Function BuscaDescricaoProdutosPeloApelido(ByVal CodigoLayout As String, ByRef Produto As String, ByRef DescricaoProduto As String) As Boolean
        Dim EncontrouProdutos As Boolean = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT Produto,Descricao FROM Produtos WITH (NOLOCK)"
            SQL += " WHERE Apelido= ?"
            cmd.CommandText = SQL
            DefineParametroCodigo(CodigoLayout)
            RS = cmd.ExecuteReader
            If RS.Read Then
                Produto = RS("Produto").ToString.Trim
                DescricaoProduto = RS("Descricao").ToString.Trim
                EncontrouProdutos = True
            End If
            RS.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return EncontrouProdutos
    End Function

    ''' <summary>
    ''' Tries Apelido first, then CodigoServico, both as exact text with no activity filter; the
    ''' first hit sets Produto.
    ''' </summary>
    Public Function BuscaDescricaoProdutosPorQualquerCoisa(ByVal CodigoLayout As String, ByRef Produto As String) As Boolean
        Dim EncontrouProdutos As Boolean = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT Produto FROM Produtos WITH (NOLOCK)"
            SQL += " WHERE Apelido= ?"
            cmd.CommandText = SQL
            DefineParametroCodigo(CodigoLayout)
            RS = cmd.ExecuteReader
            If RS.Read Then
                Produto = RS("Produto").ToString.Trim
                EncontrouProdutos = True
            End If
            RS.Close()

            ' The second query runs only when no Apelido matched, so an Apelido hit takes
            ' precedence over a product whose service code has the same text.
            If Not EncontrouProdutos Then
                SQL = "SELECT Produto FROM Produtos WITH (NOLOCK)"
                SQL += " WHERE CodigoServico= ?"
                cmd.CommandText = SQL
                DefineParametroCodigo(CodigoLayout)
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Produto = RS("Produto").ToString.Trim
                    EncontrouProdutos = True
                End If
                RS.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return EncontrouProdutos
    End Function

End Class

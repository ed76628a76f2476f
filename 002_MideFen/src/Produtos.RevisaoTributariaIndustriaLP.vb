' Builds one SQL Server query that lists products with the federal and state (Sefaz) tax rows
' valid on a chosen date, runs it over the shared OleDb connection and binds the result to a
' Windows Forms grid. The select list is assembled once in Colunas and reused when barcode rows
' are added, so both halves of the UNION keep the same column layout. Filters for description
' initials, active status and NCM chapter/item are appended in the same way to each half. The
' shared connection DB is opened here and closed in Finally. Errors are shown in a message box
' rather than rethrown, and the SQL text built so far is returned to the caller.
Imports System.Data.OleDb
Imports System.Web.Services
Imports System.Xml.Serialization
Imports System.Net.Mail
Imports System.Security.Cryptography

Partial Public Class Produtos

    ''' <summary>
    ''' Popula o DataGrid com o revisador tributário Industria LP 
    ''' </summary>
    ''' <param name="DataGridView1">Grid onde será populado</param>
    ''' <param name="DataBase">Data da verificação</param>
    ''' <param name="CapituloNCM">Capitulo escolhido para filtrar</param>
    ''' <param name="ItemNCM">Item escolhido para filtrar</param>
    ''' <param name="LikeInicio">Letra inicial caso seja requerido</param>
    ''' <param name="LikeFinal">Letra final caso seja requerido</param>
    ''' <param name="IncluirProdutosCB">Definir se o codigo de barras será inserido</param>
    ''' <returns>Retorna ao usuario a instrução SQL</returns>
    ''' <remarks></remarks>
    Public Function PopulaGridRevisaoTributariaIndustriaLP(ByRef DataGridView1 As System.Windows.Forms.DataGridView, _
                                                           ByVal DataBase As String, _
                                                           ByVal CapituloNCM As String, _
                                                           ByVal ItemNCM As String, _
                                                           ByVal LikeInicio As String, _
                                                           ByVal LikeFinal As String, _
                                                           ByVal IncluirProdutosCB As Boolean, _
                                                           ByVal IndAtiv As String _
                                                           ) As String

        Dim produtos As String = ""

        Try
            ' Removes the old columns so the grid rebuilds them from the new bound table's schema
            ' instead of keeping captions from an earlier query.
            DataGridView1.Columns.Clear()

            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Used only to look up the grid captions for the federal and Sefaz columns through its
            ' two dictionaries.
            Dim objProdutos As New MideFen.Produtos(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            Dim SQLADICIONALCB As String
            Dim Colunas As String

            SQLADICIONALCB = ""
            Colunas = ""

            'Função necessária
            'Caso seja encontrado aspas simples então elas serão trocadas para SPACE
            Colunas &= "Apelido = replace(p.Apelido,'''',' '),"
            Colunas &= "Descricao = replace(p.Descricao,'''',' '),"
            Colunas &= "DescricaoFiscal = replace(p.DescricaoFiscal,'''',' '),"
            Colunas &= "UnidadeEstoque = replace(p.UnidadeEstoque,'''',' '),"
            Colunas &= "UnidadeComercial = replace(p.UnidadeComercial,'''',' '),"

            ' Capitulo and Item appear in the select list when either flag is "S". When neither is
            ' set, the NCM columns are missing from the grid, although the filters below still use
            ' p.capitulo and p.item.
            If Me.TSPED = "S" Then
                Colunas &= "p.Capitulo,"    'Char(4)	 NOT NULL ,
                Colunas &= "p.Item,"    'Char(4)	 NOT NULL ,
            ElseIf PRD = "S" Then
                Colunas &= "p.Capitulo,"    'Char(4)	 NOT NULL ,
                Colunas &= "p.Item,"    'Char(4)	 NOT NULL ,
            End If
            Colunas &= "p.ProdutoReferencialSPED,"
            ' A product whose Desativado is NULL is shown as 'N', the same value the SomenteAtivos
            ' filter treats as active.
            Colunas &= "isnull(p.Desativado, 'N') as [Desativado],"
            ' Bracketed aliases with spaces and accents become the grid column headers directly.
            Colunas &= "[Federal Vigência Início]	= f.VigenciaInicio,"
            Colunas &= "[Federal Vigência Final]	= f.VigenciaFinal,"
            Colunas &= "f.CSTIpi [" & objProdutos.DicionarioColunasGridFederal("CSTIpi0") & "],"
            Colunas &= "f.IPI [" & objProdutos.DicionarioColunasGridFederal("IPI") & "],"
            Colunas &= "f.LeiIPI [" & objProdutos.DicionarioColunasGridFederal("LeiIPI") & "],"

            Colunas &= "s.UF,"
            Colunas &= "[Sefaz Vigência Início] = s.VigenciaInicio,"
            Colunas &= "[Sefaz Vigência Final]	=s.VigenciaFinal,"

            Colunas &= "s.CSTInd [" & objProdutos.DicionarioColunasGridSefaz("CSTInd", "Cadastro") & "],"


            Colunas &= "s.ICMSAliqOpeInt [" & objProdutos.DicionarioColunasGridSefaz("ICMSAliqOpeInt", "Cadastro") & "],"
            Colunas &= "s.ICMSAliqOpeIntFCP [" & objProdutos.DicionarioColunasGridSefaz("ICMSAliqOpeIntFCP", "Cadastro") & "],"
            Colunas &= "s.ICMSReducOpeInt [" & objProdutos.DicionarioColunasGridSefaz("ICMSReducOpeInt", "Cadastro") & "],"
            Colunas &= "s.ICMSAliqFinalOpeInt [" & objProdutos.DicionarioColunasGridSefaz("ICMSAliqFinalOpeInt", "Cadastro") & "],"


            Colunas &= "s.IVAOpeInt [" & objProdutos.DicionarioColunasGridSefaz("IVAOpeInt", "Cadastro") & "],"
            Colunas &= "s.IVAAjustado [" & objProdutos.DicionarioColunasGridSefaz("IVAAjustado", "Cadastro") & "],"
            Colunas &= "s.IVAAjustadoImp [" & objProdutos.DicionarioColunasGridSefaz("IVAAjustadoImp", "Cadastro") & "],"
            Colunas &= "s.LeiICMSOpetInt [" & objProdutos.DicionarioColunasGridSefaz("LeiICMSOpetInt", "Cadastro") & "],"

            Colunas &= "s.SaidaCST [" & objProdutos.DicionarioColunasGridSefaz("SaidaCST", "Cadastro") & "],"
            Colunas &= "s.SaidaCSTECF [" & objProdutos.DicionarioColunasGridSefaz("SaidaCSTECF", "Cadastro") & "],"
            Colunas &= "s.CEST [" & objProdutos.DicionarioColunasGridSefaz("CEST", "Cadastro") & "],"
            Colunas &= "s.SaidaICMSAliq [" & objProdutos.DicionarioColunasGridSefaz("SaidaICMSAliq", "Cadastro") & "],"
            Colunas &= "s.SaidaICMSAliqFCP [" & objProdutos.DicionarioColunasGridSefaz("SaidaICMSAliqFCP", "Cadastro") & "],"
            Colunas &= "s.SaidaICMSAliqReducao [" & objProdutos.DicionarioColunasGridSefaz("SaidaICMSAliqReducao", "Cadastro") & "],"
            Colunas &= "s.SaidaICMSAliqECF [" & objProdutos.DicionarioColunasGridSefaz("SaidaICMSAliqECF", "Cadastro") & "],"
            Colunas &= "s.SaidaLeiICMSFCP [" & objProdutos.DicionarioColunasGridSefaz("SaidaLeiICMSFCP", "Cadastro") & "],"
            Colunas &= "s.SaidaLeiICMS [" & objProdutos.DicionarioColunasGridSefaz("SaidaLeiICMS", "Cadastro") & "],"

            'Pis Cadastro
            Colunas &= "f.CSTPisLP [" & objProdutos.DicionarioColunasGridFederal("CSTPISLP0") & "],"
            Colunas &= "f.CSTPisSaidaLP [" & objProdutos.DicionarioColunasGridFederal("CSTPISSaidaLP0") & "],"
            Colunas &= "f.LPresPISAliq [" & objProdutos.DicionarioColunasGridFederal("LPresPISAliqSaida0") & "],"

            'Cofins Cadastro
            Colunas &= "f.CSTCofinsLP [" & objProdutos.DicionarioColunasGridFederal("CSTCOFINSLP0") & "],"
            Colunas &= "f.CSTCofinsSaidaLP [" & objProdutos.DicionarioColunasGridFederal("CSTCOFINSSaidaLP0") & "],"
            Colunas &= "f.LPresCOFINSAliq [" & objProdutos.DicionarioColunasGridFederal("LPresCOFINSAliqSaida0") & "],"

            Colunas &= "f.LeiCOFINS [" & objProdutos.DicionarioColunasGridFederal("LeiCOFINS") & "],"

            Colunas &= "f.NatRecPIS0 [" & objProdutos.DicionarioColunasGridFederal("NatRecPIS0") & "],"
            ' The last column has no trailing comma because FROM is appended right after Colunas.
            Colunas &= "f.NatRecCOFINS0 [" & objProdutos.DicionarioColunasGridFederal("NatRecCOFINS0") & "]"


            SQL = "SELECT "
            SQL &= "p.Produto,"
            ' Produto and CB come before Colunas so the barcode half can put its own value in the
            ' first column while keeping every position aligned for the UNION.
            SQL &= "p.CB,"
            SQL &= Colunas

            SQL &= " FROM Produtos p (NOLOCK)"
            ' LEFT JOIN keeps products that have no NCMItem match. No n column is selected, so
            ' this join only matters if the match produces extra rows.
            SQL &= " LEFT JOIN NCMItem n WITH (NOLOCK)"
            SQL &= " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

            SQL &= " left Join ProdutosFederal f (nolock) "
            SQL &= " ON (	f.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL &= "		and	f.Produto = p.Produto"
            ' DataBase is parsed with CDate under the current culture and rewritten as
            ' year/month/day text. Both bounds are inclusive, so a row whose start or end equals
            ' the date is valid. If several federal rows cover the date, the product appears once
            ' per row.
            SQL &= " and  f.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  f.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            ' Adds an extra join condition built from IndAtiv for alias f, and the same is done
            ' for s below. It is placed inside the parentheses so it restricts the joined row, not
            ' the product list.
            SQL &= Funcoes.AjustaAtividade(IndAtiv, "f")
            SQL &= " )"

            ' Being a LEFT JOIN, products with no Sefaz row valid on the date still appear, with
            ' NULL in every s column.
            SQL &= " left Join ProdutosSefaz s (nolock) "
            SQL &= " ON (	s.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL &= "		and	s.Produto = p.Produto"
            SQL &= " and  s.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  s.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= Funcoes.AjustaAtividade(IndAtiv, "s")
            SQL &= " )"

            ' When both initials are equal, the whole LikeInicio text is a prefix: "AB" gives LIKE
            ' 'AB%'. Otherwise only the first character of each is used to make a range: "A" and
            ' "C" give LIKE '[A-C]%'. The comparison is case-sensitive VB string equality on the
            ' untrimmed values.
            If LikeInicio.Trim.Length > 0 Then
                If LikeInicio = LikeFinal Then

                    ' Single quotes are doubled so a quote typed by the user stays inside the
                    ' string literal.
                    SQL &= " where p.Descricao LIKE '" & LikeInicio.Replace("'", "''") & "%'"

                Else

                    SQL &= " WHERE p.Descricao LIKE '[" & Mid(LikeInicio, 1, 1).Replace("'", "''") & "-" & Mid(LikeFinal, 1, 1).Replace("'", "''") & "]%'"

                End If
            Else
                ' Gives later filters a WHERE to attach to, so each of them can start with " and"
                ' whatever branch was taken.
                SQL &= " where 1 = 1"
            End If

            If SomenteAtivos Then
                SQL &= " and isnull(p.Desativado, 'N') = 'N'"
            End If

            ' The item filter only applies inside a chapter filter; an item with an empty chapter
            ' is ignored. Both values are cut to their first 4 characters.
            If CapituloNCM.Trim.Length > 0 Then
                SQL &= " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                If ItemNCM.Trim.Length > 0 Then
                    SQL &= " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                End If
            End If

            ' Adds one row per barcode in ProdutosCB. The barcode goes in the Produto column, and
            ' the row carries the parent product's tax data. The INNER JOIN drops barcodes whose
            ' product does not exist.
            If IncluirProdutosCB Then

                SQLADICIONALCB = " SELECT "
                SQLADICIONALCB &= "Produto = c.CB,"
                ' Keeps the second column aligned with the first SELECT's p.CB so the UNION
                ' columns match by position.
                SQLADICIONALCB &= "p.CB,"
                SQLADICIONALCB &= Colunas

                SQLADICIONALCB &= " FROM ProdutosCB c (NOLOCK)"
                SQLADICIONALCB &= " INNER JOIN Produtos p (NOLOCK) ON ( c.Produto = p.Produto )"
                SQLADICIONALCB &= " LEFT JOIN NCMItem n WITH (NOLOCK)"
                SQLADICIONALCB &= " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

                SQLADICIONALCB &= " left Join ProdutosFederal f (nolock) "
                SQLADICIONALCB &= " ON (	f.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
                SQLADICIONALCB &= "		and	f.Produto = p.Produto"
                SQLADICIONALCB &= " and  f.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQLADICIONALCB &= " and  f.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQLADICIONALCB &= Funcoes.AjustaAtividade(IndAtiv, "f")
                SQLADICIONALCB &= " )"

                SQLADICIONALCB &= " left Join ProdutosSefaz s (nolock) "
                SQLADICIONALCB &= " ON (	s.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
                SQLADICIONALCB &= "		and	s.Produto = p.Produto"
                SQLADICIONALCB &= " and  s.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQLADICIONALCB &= " and  s.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
                SQLADICIONALCB &= Funcoes.AjustaAtividade(IndAtiv, "s")
                SQLADICIONALCB &= " )"

                ' Repeats the filters of the main query, so any change to one half must be
                ' mirrored here or the two halves will list different products.
                If LikeInicio.Trim.Length > 0 Then
                    If LikeInicio = LikeFinal Then

                        SQLADICIONALCB &= " where p.Descricao LIKE '" & LikeInicio.Replace("'", "''") & "%'"

                    Else

                        SQLADICIONALCB &= " WHERE p.Descricao LIKE '[" & Mid(LikeInicio, 1, 1).Replace("'", "''") & "-" & Mid(LikeFinal, 1, 1).Replace("'", "''") & "]%'"

                    End If
                Else
                    SQLADICIONALCB &= " where 1 = 1"
                End If

                If SomenteAtivos Then
                    SQLADICIONALCB &= " and isnull(p.Desativado, 'N') = 'N'"
                End If

                If CapituloNCM.Trim.Length > 0 Then
                    SQLADICIONALCB &= " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                    If ItemNCM.Trim.Length > 0 Then
                        SQLADICIONALCB &= " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                    End If
                End If


                ' UNION, not UNION ALL, so a barcode row identical in every column to a product
                ' row is merged into it.
                SQL &= " UNION " & SQLADICIONALCB
            End If

            ' Apelido resolves against the first SELECT's alias, and the ordering applies to the
            ' combined UNION result.
            SQL &= " order by Apelido"
            ' Stored before execution, so the caller still gets the SQL when the Fill below fails.
            ' If an error happens earlier, for example CDate rejecting DataBase, the empty string
            ' is returned.
            produtos = SQL

            cmd.CommandText = SQL
            Dim adapter As New OleDbDataAdapter

            adapter.SelectCommand = cmd
            ' Fill creates the table the first time and adds rows to it on later calls. The grid
            ' is bound through DataSource plus DataMember by that table name.
            adapter.Fill(DataSet, "TabProdutosRevisaoTributaria")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosRevisaoTributaria"

        Catch oExcept As System.Data.OleDb.OleDbException
            ' Caught before the general Exception so database errors get their own prefix. Either
            ' way the user only sees a message box and the function still returns.
            Dim strError As String = "Mensagem do Banco de Dados: " & oExcept.Message
            MsgBox(strError, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Runs on success and on error, and checks the state so a connection that never opened
            ' is not closed.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


        Return produtos

    End Function


End Class

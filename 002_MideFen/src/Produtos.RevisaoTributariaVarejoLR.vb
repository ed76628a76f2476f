' Builds and runs a product tax review query for one reference date, then binds the result to a
' Windows Forms grid. A single select list is assembled once and reused, so the optional barcode
' half of the UNION has exactly the same columns as the main half. Federal and state tax rows,
' plus a reference matrix row for specially benefited products, are left-joined by validity period
' against that date. The method relies on shared members of the class (DB, cmd, DataSet, SQL,
' TSPED, PRD, SomenteAtivos and the connection strings), and it opens and closes DB around the
' fill.
Imports System.Data
Imports System.Data.OleDb
Imports System.Web
Imports Excel = Microsoft.Office.Interop.Excel
Imports ADODB
Imports System.Text.StringBuilder
Imports DocumentFormat.OpenXml.Spreadsheet
Imports DocumentFormat.OpenXml.Office2010.Excel
Imports DocumentFormat.OpenXml
Imports RestSharp
Imports Newtonsoft.Json
Imports System.Linq
Imports RalvaNia
Imports System.Data.Common
Imports System.Security.Cryptography
Imports System.Text.Encoding

Partial Public Class Produtos

#Region "Properties"
#End Region


    ''' <summary>
    ''' Returns the SQL text it built. If anything throws before that text is assigned (for example
    ''' CDate rejecting DataBase), the result stays "". IncluirProdutosCB adds one row per barcode,
    ''' and IndAtiv is handed to Funcoes.AjustaAtividade for the federal and state joins.
    ''' </summary>
    Public Function PopulaGridRevisaoTributariaVarejoLR(ByRef DataGridView1 As System.Windows.Forms.DataGridView, DataBase As String, CapituloNCM As String, ItemNCM As String, LikeInicio As String, LikeFinal As String, IncluirProdutosCB As Boolean, IndAtiv As String) As String
        PopulaGridRevisaoTributariaVarejoLR = ""

        Try
            ' Clearing the columns lets the new binding generate columns that match this result
            ' set's shape, which varies with TSPED and PRD.
            DataGridView1.Columns.Clear()

            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' This second instance is used only to look up the grid captions for the federal and
            ' state columns.
            Dim Produtos As New Produtos(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            Dim SQL_CB As String
            Dim SQL_Main As String


            SQL_CB = ""

            SQL_Main = ""

            ' Single quotes in these text columns are replaced with spaces, so the values can
            ' later be embedded in quoted SQL or text without breaking it.
            SQL_Main &= "Apelido = replace(p.Apelido,'''',' '),"
            SQL_Main &= "Descricao = replace(p.Descricao,'''',' '),"
            SQL_Main &= "DescricaoFiscal = replace(p.DescricaoFiscal,'''',' '),"
            SQL_Main &= "UnidadeEstoque = replace(p.UnidadeEstoque,'''',' '),"
            SQL_Main &= "UnidadeComercial = replace(p.UnidadeComercial,'''',' '),"
            ' The NCM classification columns depend on TSPED and PRD. TSPED takes priority; when
            ' neither flag is "S", none of the three columns is selected.
            If TSPED = "S" Then
                SQL_Main &= "p.Capitulo,"
                SQL_Main &= "p.Item,"
                SQL_Main &= "p.NCM,"
            ElseIf PRD = "S" Then
                SQL_Main &= "p.Capitulo,"
                SQL_Main &= "p.Item,"
            End If
            SQL_Main &= "p.ProdutoReferencialSPED,"
            ' A NULL Desativado is reported as N, the same rule the SomenteAtivos filter uses
            ' below.
            SQL_Main &= "isnull(p.Desativado, 'N') as [Desativado],"
            SQL_Main &= "[Federal Vigência Inicio]	= f.VigenciaInicio,"
            SQL_Main &= "[Federal Vigência Final]	= f.VigenciaFinal,"
            SQL_Main &= "f.CSTIpi [" & Produtos.DicionarioColunasGridFederal("CSTIpi") & "],"
            SQL_Main &= "f.IPI [" & Produtos.DicionarioColunasGridFederal("IPI") & "],"
            SQL_Main &= "f.LeiIPI [" & Produtos.DicionarioColunasGridFederal("LeiIPI") & "],"
            SQL_Main &= "f.CSTPis [" & Produtos.DicionarioColunasGridFederal("CSTPis") & "],"
            SQL_Main &= "f.LRealPISAliq [" & Produtos.DicionarioColunasGridFederal("LRealPISAliq") & "],"
            SQL_Main &= "f.LRealPISMonofasico [" & Produtos.DicionarioColunasGridFederal("LRealPISMonofasico") & "],"
            SQL_Main &= "f.CSTCofins [" & Produtos.DicionarioColunasGridFederal("CSTCofins") & "],"
            SQL_Main &= "f.LRealCOFINSAliq [" & Produtos.DicionarioColunasGridFederal("LRealCOFINSAliq") & "],"
            SQL_Main &= "f.LRealCOFINSMonofasico [" & Produtos.DicionarioColunasGridFederal("LRealCOFINSMonofasico") & "],"
            SQL_Main &= "f.LeiCOFINS [" & Produtos.DicionarioColunasGridFederal("LeiCOFINS") & "],"
            SQL_Main &= "s.UF,"
            SQL_Main &= "[Sefaz Vigência Inicio] = s.VigenciaInicio,"
            SQL_Main &= "[Sefaz Vigência Final]	=s.VigenciaFinal,"
            SQL_Main &= "s.CSTVar [" & Produtos.DicionarioColunasGridSefaz("CSTVar", "Cadastro") & "],"
            SQL_Main &= "s.ICMSAliqOpeIntVar [" & Produtos.DicionarioColunasGridSefaz("ICMSAliqOpeIntVar", "Cadastro") & "],"
            SQL_Main &= "s.ICMSAliqOpeIntFCPVar [" & Produtos.DicionarioColunasGridSefaz("ICMSAliqOpeIntFCPVar", "Cadastro") & "],"
            SQL_Main &= "s.ICMSReducOpeIntVar [" & Produtos.DicionarioColunasGridSefaz("ICMSReducOpeIntVar", "Cadastro") & "],"
            SQL_Main &= "s.ICMSAliqFinalOpeIntVar [" & Produtos.DicionarioColunasGridSefaz("ICMSAliqFinalOpeIntVar", "Cadastro") & "],"
            SQL_Main &= "s.IVAOpeIntVar [" & Produtos.DicionarioColunasGridSefaz("IVAOpeIntVar", "Cadastro") & "],"
            SQL_Main &= "s.IVAAjustadoVar [" & Produtos.DicionarioColunasGridSefaz("IVAAjustadoVar", "Cadastro") & "],"
            SQL_Main &= "s.IVAAjustadoImpVar [" & Produtos.DicionarioColunasGridSefaz("IVAAjustadoImpVar", "Cadastro") & "],"
            SQL_Main &= "s.LeiICMSOpetIntVar [" & Produtos.DicionarioColunasGridSefaz("LeiICMSOpetIntVar", "Cadastro") & "],"
            ' A NULL BeneficioEspecial counts as N. Non-benefit products keep the state row's
            ' value. Benefit products whose state CST is 40 or 51 keep that CST. Every other
            ' benefit product takes the matrix CST. Because m is a left join, that last case
            ' yields NULL when no matrix row matches.
            SQL_Main &= "[" & Produtos.DicionarioColunasGridSefaz("SaidaCST", "Cadastro") & "] = "
            SQL_Main &= "case when ISNULL(p.BeneficioEspecial,'N') = 'N' then s.SaidaCST "
            SQL_Main &= "when ( s.SaidaCST = '40' OR s.SaidaCST = '51' ) AND ISNULL(p.BeneficioEspecial,'N') = 'S' then s.SaidaCST "
            SQL_Main &= "else m.CSTBenefEspSaida end, "
            ' For a benefit product with state CST 51, this column becomes '00' while the CST
            ' column above stays '51'.
            SQL_Main &= "[" & Produtos.DicionarioColunasGridSefaz("SaidaCSTECF", "Cadastro") & "] = "
            SQL_Main &= "case when ISNULL(p.BeneficioEspecial,'N') = 'N' then s.SaidaCSTECF "
            SQL_Main &= "when ( s.SaidaCST = '40' OR s.SaidaCST = '51' ) AND ISNULL(p.BeneficioEspecial,'N') = 'S' then '00' "
            SQL_Main &= "else m.CSTBenefEspSaida end, "
            SQL_Main &= "s.CEST [" & Produtos.DicionarioColunasGridSefaz("CEST", "Cadastro") & "], "
            ' Benefit products with CST 40 or 51 get a zero rate; other benefit products take the
            ' matrix rate.
            SQL_Main &= "[" & Produtos.DicionarioColunasGridSefaz("SaidaICMSAliq", "Cadastro") & "] = "
            SQL_Main &= "case when ISNULL(p.BeneficioEspecial,'N') = 'N' then s.SaidaICMSAliq "
            SQL_Main &= "when ( s.SaidaCST = '40' OR s.SaidaCST = '51' ) AND ISNULL(p.BeneficioEspecial,'N') = 'S' then 0 "
            SQL_Main &= "else m.SaidaICMSAliq end, "
            SQL_Main &= "[" & Produtos.DicionarioColunasGridSefaz("SaidaICMSAliqFCP", "Cadastro") & "] = "
            SQL_Main &= "case when ISNULL(p.BeneficioEspecial,'N') = 'N' then s.SaidaICMSAliqFCP "
            SQL_Main &= "when ( s.SaidaCST = '40' OR s.SaidaCST = '51' ) AND ISNULL(p.BeneficioEspecial,'N') = 'S' then 0 "
            SQL_Main &= "else 0 end, "
            SQL_Main &= "[" & Produtos.DicionarioColunasGridSefaz("SaidaICMSAliqReducao", "Cadastro") & "] = "
            SQL_Main &= "case when ISNULL(p.BeneficioEspecial,'N') = 'N' then s.SaidaICMSAliqReducao "
            SQL_Main &= "when ( s.SaidaCST = '40' OR s.SaidaCST = '51' ) AND ISNULL(p.BeneficioEspecial,'N') = 'S' then 0 "
            SQL_Main &= "else m.SaidaICMSAliqReducaoBenefEsp end, "
            ' For non-benefit products, an ECF CST in the listed set gives 0, and any other code
            ' takes the matrix reduction. If SaidaCSTECF is NULL, neither IN nor NOT IN is true,
            ' so the row falls through to the ELSE and takes m.SaidaICMSAliqReducaoBenefEsp.
            SQL_Main &= "[" & Produtos.DicionarioColunasGridSefaz("SaidaICMSAliqConsFinalReducao", "Cadastro") & "] = "
            SQL_Main &= "case when s.SaidaCSTECF IN ('00','10','30','40','41','50','51','60','90') AND ISNULL(p.BeneficioEspecial,'N') = 'N' then 0 "
            SQL_Main &= "when s.SaidaCSTECF NOT IN ('00','10','30','40','41','50','51','60','90') AND ISNULL(p.BeneficioEspecial,'N') = 'N' then m.SaidaICMSAliqConsFinalReducao "
            SQL_Main &= "when ( s.SaidaCST = '40' OR s.SaidaCST = '51' ) AND ISNULL(p.BeneficioEspecial,'N') = 'S' then 0 "
            SQL_Main &= "else m.SaidaICMSAliqReducaoBenefEsp end, "
            ' Unlike the neighbouring columns, this one tests SaidaCSTECF rather than SaidaCST for
            ' the 40/51 case.
            SQL_Main &= "[" & Produtos.DicionarioColunasGridSefaz("SaidaICMSAliqECF", "Cadastro") & "] = "
            SQL_Main &= "case when ISNULL(p.BeneficioEspecial,'N') = 'N' then s.SaidaICMSAliqECF "
            SQL_Main &= "when ( s.SaidaCSTECF = '40' OR s.SaidaCSTECF = '51' ) AND ISNULL(p.BeneficioEspecial,'N') = 'S' then 0 "
            SQL_Main &= "else m.AliqBenefEspSaida end, "
            ' Every benefit product gets an empty FCP law text, whatever its CST.
            SQL_Main &= "[" & Produtos.DicionarioColunasGridSefaz("SaidaLeiICMSFCP", "Cadastro") & "] = "
            SQL_Main &= "case when ISNULL(p.BeneficioEspecial,'N') = 'N' then s.SaidaLeiICMSFCP "
            SQL_Main &= "when ( s.SaidaCST = '40' OR s.SaidaCST = '51' ) AND ISNULL(p.BeneficioEspecial,'N') = 'S' then '' "
            SQL_Main &= "else '' end, "
            ' Both benefit branches resolve to the matrix law text, so for benefit products the
            ' CST makes no difference here.
            SQL_Main &= "[" & Produtos.DicionarioColunasGridSefaz("SaidaLeiICMS", "Cadastro") & "] = "
            SQL_Main &= "case when ISNULL(p.BeneficioEspecial,'N') = 'N' then s.SaidaLeiICMS "
            SQL_Main &= "when ( s.SaidaCST = '40' OR s.SaidaCST = '51' ) AND ISNULL(p.BeneficioEspecial,'N') = 'S' then m.LeiBenefEspSaida "
            SQL_Main &= "else m.LeiBenefEspSaida end,  "


            ' The last select item carries no trailing comma, because the FROM clause is appended
            ' right after SQL_Main.
            SQL_Main &= "f.CSTPisSaida [" & Produtos.DicionarioColunasGridFederal("CSTPisSaida") & "],"
            SQL_Main &= "f.LRealPISAliqSaida [" & Produtos.DicionarioColunasGridFederal("LRealPISAliqSaida") & "],"
            SQL_Main &= "f.CSTCofinsSaida [" & Produtos.DicionarioColunasGridFederal("CSTCofinsSaida") & "],"
            SQL_Main &= "f.LRealCOFINSAliqSaida [" & Produtos.DicionarioColunasGridFederal("LRealCOFINSAliqSaida") & "],"
            SQL_Main &= "f.NatRecPIS [" & Produtos.DicionarioColunasGridFederal("NatRecPIS") & "],"
            SQL_Main &= "f.NatRecCOFINS [" & Produtos.DicionarioColunasGridFederal("NatRecCOFINS") & "] "


            ' SQL is a shared member rather than a local, so its text is still readable after the
            ' call.
            SQL = "SELECT "

            SQL &= "p.Produto,"
            SQL &= "p.CB,"
            SQL &= SQL_Main

            ' The main half lists each product by its own code; the barcode half, added later,
            ' lists the same data under the barcode.
            SQL &= " FROM Produtos p (NOLOCK)"
            SQL &= " LEFT JOIN NCMItem n WITH (NOLOCK)"
            SQL &= " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"
            ' The validity-date conditions sit inside the ON clause so that a product with no
            ' federal row valid on DataBase still appears, with NULL federal columns. Moving them
            ' to WHERE would drop such products.
            SQL &= " left Join ProdutosFederal f (nolock) "
            SQL &= " ON (	f.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL &= "		and	f.Produto = p.Produto"
            ' DataBase is parsed with CDate and formatted as yyyy/MM/dd before being passed
            ' through Funcoes.aspas. An unparsable date throws here and is reported by the generic
            ' Catch.
            SQL &= " and  f.VigenciaInicio	<= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  f.VigenciaFinal	>= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
            ' Appends whatever condition Funcoes.AjustaAtividade returns for IndAtiv, applied to
            ' alias f.
            SQL &= Funcoes.AjustaAtividade(IndAtiv, "f")
            SQL &= " )"
            SQL &= " left Join ProdutosSefaz s (nolock) "
            SQL &= " ON (	s.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL &= "		and	s.Produto = p.Produto"
            SQL &= " and  s.VigenciaInicio	<= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  s.VigenciaFinal	>= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= Funcoes.AjustaAtividade(IndAtiv, "s")
            SQL &= " )"
            ' The matrix row is found through the product's ProdutoReferencialSPED, not through
            ' its own code.
            SQL &= " left Join BRANCO.[MYGASGER].dbo.EFDMatrizProdutosSefaz m (nolock) "
            SQL &= " ON (	m.Produto = p.ProdutoReferencialSPED"
            SQL &= " and  m.VigenciaInicio	<= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  m.VigenciaFinal	>= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
            ' Tying m to s.UF means a matrix row can match only when a state row matched. A
            ' product with state rows for two UFs yields two result rows.
            SQL &= " and m.UF = s.UF"
            SQL &= " )"

            ' When LikeInicio equals LikeFinal, the filter is a prefix match. For example, "Gas"
            ' and "Gas" give LIKE 'Gas%'. Quotes are doubled so they stay literal.
            If LikeInicio.Trim.Length <> 0 Then
                If LikeInicio = LikeFinal Then
                    SQL &= " where p.Descricao LIKE '" & Microsoft.VisualBasic.Strings.Replace(LikeInicio, "'", "''") & "%'"
                Else
                    ' Otherwise only the first character of each bound is used, as a character
                    ' range. For example, "A" and "Cx" give LIKE '[A-C]%'.
                    SQL &= " WHERE p.Descricao LIKE '[" & Microsoft.VisualBasic.Strings.Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Microsoft.VisualBasic.Strings.Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                End If
            Else
                ' A tautology, so the filters below can always start with " and".
                SQL &= " WHERE 1 = 1"
            End If
            If SomenteAtivos Then
                SQL &= " and isnull(p.Desativado, 'N') = 'N'"
            End If
            ' Only the first four characters of the chapter are compared. The item filter applies
            ' only when a chapter was given.
            If CapituloNCM.Trim.Length <> 0 Then
                SQL &= " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                If ItemNCM.Trim.Length <> 0 Then
                    SQL &= " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                End If
            End If

            ' The barcode half repeats the same joins and filters, so both halves of the UNION
            ' select the same population.
            If IncluirProdutosCB Then

                SQL_CB = " SELECT "

                ' The barcode takes the place of the product code in the Produto column, while
                ' p.CB still shows the product's own CB.
                SQL_CB &= "Produto = c.CB,"
                SQL_CB &= "p.CB,"
                SQL_CB &= SQL_Main

                SQL_CB &= " FROM ProdutosCB c (NOLOCK)"
                ' The inner join keeps only barcodes whose product exists in Produtos.
                SQL_CB &= " INNER JOIN Produtos p (NOLOCK) ON ( c.Produto = p.Produto )"
                SQL_CB &= " LEFT JOIN NCMItem n WITH (NOLOCK)"
                SQL_CB &= " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"
                SQL_CB &= " left Join ProdutosFederal f (nolock) "
                SQL_CB &= " ON (	f.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
                SQL_CB &= "		and	f.Produto = p.Produto"
                SQL_CB &= " and  f.VigenciaInicio	<= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_CB &= " and  f.VigenciaFinal	>= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_CB &= Funcoes.AjustaAtividade(IndAtiv, "f")
                SQL_CB &= " )"
                SQL_CB &= " left Join ProdutosSefaz s (nolock) "
                SQL_CB &= " ON (	s.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
                SQL_CB &= "		and	s.Produto = p.Produto"
                SQL_CB &= " and  s.VigenciaInicio	<= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_CB &= " and  s.VigenciaFinal	>= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_CB &= Funcoes.AjustaAtividade(IndAtiv, "s")
                SQL_CB &= " )"
                SQL_CB &= " left Join BRANCO.[MYGASGER].dbo.EFDMatrizProdutosSefaz m (nolock) "
                SQL_CB &= " ON (	m.Produto = p.ProdutoReferencialSPED"
                SQL_CB &= " and  m.VigenciaInicio	<= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_CB &= " and  m.VigenciaFinal	>= " & Funcoes.aspas(Strings.Format(CDate(DataBase), "yyyy/MM/dd"))
                SQL_CB &= " and m.UF = s.UF"
                SQL_CB &= " )"

                If LikeInicio.Trim.Length <> 0 Then
                    If LikeInicio = LikeFinal Then
                        SQL_CB &= " where p.Descricao LIKE '" & Microsoft.VisualBasic.Strings.Replace(LikeInicio, "'", "''") & "%'"
                    Else
                        SQL_CB &= " WHERE p.Descricao LIKE '[" & Microsoft.VisualBasic.Strings.Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Microsoft.VisualBasic.Strings.Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                    End If
                Else
                    SQL_CB &= " WHERE 1 = 1"
                End If
                If SomenteAtivos Then
                    SQL_CB &= " and isnull(p.Desativado, 'N') = 'N'"
                End If

                If CapituloNCM.Trim.Length <> 0 Then
                    SQL_CB &= " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                    If ItemNCM.Trim.Length <> 0 Then
                        SQL_CB &= " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                    End If
                End If

                ' UNION, not UNION ALL, so a barcode row identical in every column to a main row
                ' appears once.
                SQL &= " UNION " & SQL_CB
            End If


            ' The ORDER BY applies to the whole UNION and sorts on the Apelido alias defined in
            ' SQL_Main.
            SQL &= " order by Apelido"

            ' The return value is assigned before execution, so a caller still gets the SQL text
            ' when the fill fails.
            PopulaGridRevisaoTributariaVarejoLR = SQL

            ' A timeout of 0 makes the command wait without limit, since this query joins several
            ' tables across the date filters.
            cmd.CommandTimeout = 0
            cmd.CommandText = SQL

            Dim Da As New OleDb.OleDbDataAdapter
            Da.SelectCommand = cmd

            ' The rows go into the named table of the shared DataSet, and the grid is bound to
            ' that table through DataMember.
            Da.Fill(DataSet, "TabProdutosRevisaoTributaria")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosRevisaoTributaria"

        Catch OleDbEx As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & OleDbEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' DB is closed whenever it is open at this point, including when it was already open
            ' on entry.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function


End Class

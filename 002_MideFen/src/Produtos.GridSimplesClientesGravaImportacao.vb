' Loads product data into grids and writes imported products from the staging table
' Produtos_ImpExp into Produtos. The first method builds a SELECT that joins each product with the
' federal and Sefaz tax rule rows valid on a given date. It binds the result to the grid and
' returns the SQL text. The second method runs a validation procedure first and, if it reports
' nothing, updates existing products, inserts new ones, logs the action and empties the staging
' table. Both methods share the class-level connection DB, command cmd and string SQL, and each
' opens DB if it is closed and closes it in Finally.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class Produtos

#Region "Properties"

#End Region

    ''' <summary>
    ''' Builds a product query filtered by description range, NCM chapter and item, and active
    ''' state, then fills the grid through the shared DataSet. In "Template" mode it returns a
    ''' single row of fixed placeholder values in place of product data. The return value is the SQL
    ''' text, so a caller can reuse the query. Errors are shown in a message box and not rethrown.
    ''' </summary>
    Public Function PopulaGridProdutosSimplesClientesSemrevisao(ByRef DataGridView1 As DataGridView, ByVal DataBase As String, CapituloNCM As String, ItemNCM As String, LikeInicio As String, LikeFinal As String, IndAtiv As String, Modalidade As String) As String
        ' Stays empty only if an exception occurs before the finished SQL is assigned below; once
        ' assigned, the text is returned even if the later Fill fails.
        PopulaGridProdutosSimplesClientesSemrevisao = ""
        Try

            ' Removes columns left from an earlier binding before the new result is bound.
            DataGridView1.Columns.Clear()

            ' Opens the shared connection only when it is closed; the Finally block closes it
            ' again on every exit path.
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            Dim strProjetados As String = ""

            ' Holds the projected column list that follows cnpjcpfMandatorio, Produto and CB; each
            ' entry ends in a comma except the last, because the FROM clause is appended directly
            ' after it.
            Dim strCamposSub = ""

            ' Template mode selects literal constants under the column names, so the row reads no
            ' product fields except cnpjcpfMandatorio from the first row TOP 1 returns.
            If Modalidade = "Template" Then
                strCamposSub += "Apelido = '',"
                strCamposSub += "Descricao ='',"
                strCamposSub += "DescricaoFiscal ='',"
                strCamposSub += "UnidadeEstoque = 'UN',"
                strCamposSub += "TipoItem ='',"
                strCamposSub += "GeneroItem ='',"
                strCamposSub += "capitulo ='0000',"
                strCamposSub += "item ='0000',"
                strCamposSub += "UnidadeComercial =	'PC',"
                strCamposSub += "FatorConvComercial = '1.000000',"
                strCamposSub += "ContaContabil = '100154039',"
                strCamposSub += "ContaContabilEntradas = '100154039',"
                strCamposSub += "IndicadorPropriedade =	'0',"

                strCamposSub += "ArmazemSped = '01',"

                strCamposSub += "UF='SP' ,"
                strCamposSub += "SefazVigenciaInicio = '2017.06.01',"
                strCamposSub += "SefazVigenciaFinal	= '2017.06.01',"
                strCamposSub += "CSTInd                     = '00',"
                strCamposSub += "ICMSAliqOpeInt             = '0,00',"
                strCamposSub += "ICMSAliqOpeIntFCP          = '0,00',"
                strCamposSub += "ICMSReducOpeInt            = '0,00',"
                strCamposSub += "ICMSAliqFinalOpeInt        = '0,00',"
                strCamposSub += "IVAOpeInt                  = '0,00',"
                strCamposSub += "ICMSValorPautaOpeInt       = '0,00',"
                strCamposSub += "LeiICMSOpetInt             = 'DECRETO DA LEI TAL/1900',"
                strCamposSub += "IVAAjustado                = '0,00',"
                strCamposSub += "IVAAjustadoImp             = '0,00',"
                strCamposSub += "CSTVar                     = '30',"
                strCamposSub += "ICMSAliqOpeIntVar          = '0,00',"
                strCamposSub += "ICMSAliqOpeIntFCPVar       = '0,00',"
                strCamposSub += "ICMSReducOpeIntVar         = '0,00',"
                strCamposSub += "ICMSAliqFinalOpeIntVar     = '0,00',"
                strCamposSub += "IVAOpeIntVar               = '0,00',"
                strCamposSub += "ICMSValorPautaOpeIntVar    = '0,00',"
                strCamposSub += "LeiICMSOpetIntVar          = 'DECRETO DA LEI TAL/1900',"
                strCamposSub += "IVAAjustadoVar             = '0,00',"
                strCamposSub += "IVAAjustadoImpVar          = '0,00',"
                strCamposSub += "CST                        = '30',"
                strCamposSub += "CSTAtc                     = '00',"
                strCamposSub += "ICMSAliqOpeIntAtc          = '0,00',"
                strCamposSub += "ICMSAliqOpeIntFCPAtc       = '0,00',"
                strCamposSub += "ICMSReducOpeIntAtc         = '0,00',"
                strCamposSub += "ICMSAliqFinalOpeIntAtc     = '0,00',"
                strCamposSub += "IVAOpeIntAtc               = '0,00',"
                strCamposSub += "ICMSValorPautaOpeIntAtc    = '0,00',"
                strCamposSub += "IVAAjustadoAtc             = '0,00',"
                strCamposSub += "IVAAjustadoImpAtc          = '0,00',"
                strCamposSub += "SaidaCST                   = '70',"
                strCamposSub += "SaidaCSTECF                = '70',"
                strCamposSub += "CEST                       = '123456789',"
                strCamposSub += "SaidaICMSAliq              = '0,00',"
                strCamposSub += "SaidaICMSAliqFCP           = '0,00',"
                strCamposSub += "SaidaICMSAliqReducao       = '0,00',"
                strCamposSub += "SaidaICMSAliqECF           = '0,00',"
                strCamposSub += "FederalVigenciaInicio	= '2017.06.01',"
                strCamposSub += "FederalVigenciaFinal	= '2017.06.01',"
                strCamposSub += "CSTIpi             = '01',"
                strCamposSub += "CSTPis             = '50',"
                strCamposSub += "CSTCofins          = '50',"

                strCamposSub += " CSTPisSaida  = '01',"
                strCamposSub += " CSTCofinsSaida  = '01',"


                strCamposSub += "LRealPISAliq       = '0,0000',"
                strCamposSub += "LRealPISAliqSaida  = '0,0000',"
                strCamposSub += "LRealPISValor      = '0,00',"
                strCamposSub += "LRealPISMonofasico = '0,00',"

                strCamposSub += "LPresPISAliq       = '0,0000',"
                strCamposSub += "LPresPISValor      = '0,0000',"

                strCamposSub += "LPresCOFINSMonofasico  = '0,00',"

                strCamposSub += "LRealCOFINSAliq   = '0,0000',"
                strCamposSub += "LRealCOFINSAliqSaida   = '0,0000',"
                strCamposSub += "LRealCOFINSValor       = '0,00',"
                strCamposSub += "LRealCOFINSMonofasico  = '0,00',"

                strCamposSub += "LPresCOFINSAliq        = '0,0000',"
                strCamposSub += "LPresCOFINSValor       = '0,0000',"
                strCamposSub += "NatRecPIS      = '100',"
                strCamposSub += "NatRecCOFINS   = '100',"
                strCamposSub += "NatRecPIS0      = '100',"
                strCamposSub += "NatRecCOFINS0   = '100'"

            Else
                ' Single quotes in these text columns are replaced by spaces, so the displayed
                ' text carries no quote characters.
                strCamposSub += "Apelido = replace(p.Apelido,'''',' '),"
                strCamposSub += "Descricao = replace(p.Descricao,'''',' '),"
                strCamposSub += "DescricaoFiscal = replace(p.DescricaoFiscal,'''',' '),"
                strCamposSub += "UnidadeEstoque = replace(p.UnidadeEstoque,'''',' '),"
                strCamposSub += "p.TipoItem,"
                strCamposSub += "p.GeneroItem,"
                strCamposSub += "p.capitulo,"
                strCamposSub += "p.item,"
                strCamposSub += "p.UnidadeComercial,"
                strCamposSub += "p.FatorConvComercial,"
                strCamposSub += "p.ContaContabil,"
                strCamposSub += "p.ContaContabilEntradas,"
                strCamposSub += "p.IndicadorPropriedade,"

                strCamposSub += "p.ArmazemSped,"

                strCamposSub += "s.UF,"
                ' Both the Sefaz and federal tables have VigenciaInicio and VigenciaFinal, so each
                ' pair is renamed with a prefix to keep two distinct columns in the result.
                strCamposSub += "SefazVigenciaInicio = s.VigenciaInicio,"
                strCamposSub += "SefazVigenciaFinal	=s.VigenciaFinal,"
                strCamposSub += "s.CSTInd,"
                strCamposSub += "s.ICMSAliqOpeInt,"
                strCamposSub += "s.ICMSAliqOpeIntFCP,"
                strCamposSub += "s.ICMSReducOpeInt,"
                strCamposSub += "s.ICMSAliqFinalOpeInt,"
                strCamposSub += "s.IVAOpeInt,"
                strCamposSub += "s.ICMSValorPautaOpeInt,"
                strCamposSub += "s.LeiICMSOpetInt,"
                strCamposSub += "s.IVAAjustado,"
                strCamposSub += "s.IVAAjustadoImp,"
                strCamposSub += "s.CSTVar,"
                strCamposSub += "s.ICMSAliqOpeIntVar,"
                strCamposSub += "s.ICMSAliqOpeIntFCPVar,"
                strCamposSub += "s.ICMSReducOpeIntVar,"
                strCamposSub += "s.ICMSAliqFinalOpeIntVar,"
                strCamposSub += "s.IVAOpeIntVar,"
                strCamposSub += "s.ICMSValorPautaOpeIntVar,"
                strCamposSub += "s.IVAAjustadoVar,"
                strCamposSub += "s.IVAAjustadoImpVar,"
                strCamposSub += "s.CST,"
                strCamposSub += "s.ICMSAliqOpeIntAtc,"
                strCamposSub += "s.ICMSAliqOpeIntFCPAtc,"
                strCamposSub += "s.ICMSReducOpeIntAtc,"
                strCamposSub += "s.ICMSAliqFinalOpeIntAtc,"
                strCamposSub += "s.IVAOpeIntAtc,"
                strCamposSub += "s.ICMSValorPautaOpeIntAtc,"
                strCamposSub += "s.IVAAjustadoAtc,"
                strCamposSub += "s.IVAAjustadoImpAtc,"
                strCamposSub += "s.SaidaCST,"
                strCamposSub += "s.SaidaCSTECF,"
                strCamposSub += "s.CEST,"
                strCamposSub += "s.SaidaICMSAliq,"
                strCamposSub += "s.SaidaICMSAliqFCP,"
                strCamposSub += "s.SaidaICMSAliqReducao,"
                strCamposSub += "s.SaidaICMSAliqECF,"
                strCamposSub += "FederalVigenciaInicio	= f.VigenciaInicio,"
                strCamposSub += "FederalVigenciaFinal	= f.VigenciaFinal,"
                strCamposSub += "f.CSTIpi,"
                strCamposSub += "f.CSTPis,"
                strCamposSub += "f.CSTCofins,"
                strCamposSub += "f.CSTPisSaida,"
                strCamposSub += "f.CSTCofinsSaida,"

                strCamposSub += "f.LRealPISAliq,"
                strCamposSub += "f.LRealPISAliqSaida,"
                strCamposSub += "f.LRealPISValor,"
                strCamposSub += "f.LRealPISMonofasico,"

                strCamposSub += "f.LPresPISAliq,"
                strCamposSub += "f.LPresPISValor,"

                strCamposSub += "f.LPresCOFINSMonofasico,"

                strCamposSub += "f.LRealCOFINSAliq,"
                strCamposSub += "f.LRealCOFINSAliqSaida,"
                strCamposSub += "f.LRealCOFINSValor,"
                strCamposSub += "f.LRealCOFINSMonofasico,"

                strCamposSub += "f.LPresCOFINSAliq,"
                strCamposSub += "f.LPresCOFINSValor,"
                strCamposSub += "f.NatRecPIS,"
                strCamposSub += "f.NatRecCOFINS,"
                strCamposSub += "f.NatRecPIS0,"
                strCamposSub += "f.NatRecCOFINS0"
            End If

            SQL = "SELECT "

            If Modalidade = "Template" Then
                ' TOP 1 limits the template to one placeholder row, even when Produtos holds many
                ' rows.
                SQL += " TOP 1 "
                SQL += "p.cnpjcpfMandatorio,"
                ' Product code and barcode are fixed literals here, so no real product key appears
                ' in the template row.
                SQL += "Produto = '9999999',"
                SQL += "CB  = '8057887898798',"
            Else
                SQL += "p.cnpjcpfMandatorio,"
                SQL += "p.Produto,"
                SQL += "p.CB,"
            End If
            SQL += strCamposSub


            ' Every join is LEFT, so a product with no matching NCM, federal or Sefaz row still
            ' appears, with NULL in those columns. If more than one rule row is valid on the date,
            ' the product appears once for each match.
            SQL += " FROM Produtos p (NOLOCK)"
            SQL += " LEFT JOIN NCMItem n WITH (NOLOCK)"
            SQL += " ON ( n.Capitulo = p.Capitulo and n.Item = p.Item )"

            SQL += " left Join ProdutosFederal f (nolock) "
            SQL += " ON (	f.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL += "		and	f.Produto = p.Produto"

            ' The validity window is inclusive at both ends: a federal row joins when
            ' VigenciaInicio <= date <= VigenciaFinal. CDate parses DataBase with the current
            ' culture, and an unparseable value throws into the general Catch below.
            SQL += " and  f.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL += " and  f.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))

            ' The text AjustaAtividade returns is placed inside the ON clause, before the closing
            ' parenthesis, so it limits which federal rows attach and does not remove products
            ' from the result.
            SQL += Funcoes.AjustaAtividade(IndAtiv, "f")

            SQL += " )"

            SQL += " left Join ProdutosSefaz s (nolock) "
            SQL += " ON (	s.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL += "		and	s.Produto = p.Produto"

            SQL += " and  s.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL += " and  s.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))

            ' As with the federal join, this clause narrows which Sefaz rows attach rather than
            ' which products appear.
            SQL += Funcoes.AjustaAtividade(IndAtiv, "s")

            ' WHERE 1=1 lets each optional filter below start with "and", whichever ones are
            ' present.
            SQL += " ) WHERE 1=1"


            ' A blank or all-space start bound adds no description filter. When both bounds are
            ' equal, a prefix match is used: "PARA" gives LIKE 'PARA%'.
            If LikeInicio.Trim.Length <> 0 Then

                If LikeInicio = LikeFinal Then
                    SQL += " and p.Descricao LIKE '" & LikeInicio.Replace("'", "''") & "%'"
                Else
                    ' Builds a character range. For example, "A" and "C" give LIKE '[A-C]%', which
                    ' matches descriptions starting with A, B or C. Only the first character of
                    ' each bound is used. Doubling the quotes keeps the input inside the SQL
                    ' literal.
                    SQL += " AND p.Descricao LIKE '[" + Mid(LikeInicio, 1, 1).Replace("'", "''") & "-" & Mid(If(LikeFinal, ""), 1, 1).Replace("'", "''") & "]%'"
                End If

            End If

            If CapituloNCM.Trim.Length <> 0 Then

                ' Only the first four characters are compared: "847130" becomes '8471'. The item
                ' filter applies only when a chapter is also given.
                SQL += " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))

                If ItemNCM.Trim.Length <> 0 Then
                    SQL += " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                End If
            End If

            If SomenteAtivos Then
                ' isnull treats a NULL Desativado as 'N', so products with no flag count as
                ' active.
                SQL += " and isnull(p.Desativado, 'N') = 'N'"
            End If

            ' In Template mode Apelido is the constant '', so the ordering has no effect on the
            ' single row.
            SQL += " order by Apelido"
            ' The SQL is returned before the query runs, so a caller gets the text even if filling
            ' the grid fails.
            PopulaGridProdutosSimplesClientesSemrevisao = SQL

            'por enquanto nao mexer aqui pois sera usado na grid de produtos

            cmd.CommandText = SQL
            Dim DataAdapter As OleDbDataAdapter
            DataAdapter = New OleDbDataAdapter()
            DataAdapter.SelectCommand = cmd
            ' Fill adds rows to any rows already held in the table "TabProdutosCompleta" of the
            ' shared DataSet; the grid is bound to that table by DataMember.
            DataAdapter.Fill(DataSet, "TabProdutosCompleta")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosCompleta"

        Catch OleDbExcept As OleDbException

            ' Database errors and all other errors are shown and swallowed, so the caller sees
            ' only the returned string and must not expect an exception.
            MsgBox("Mensagem do Banco de Dados: " + OleDbExcept.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception

            MsgBox("Mensagem: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Runs an import in fixed order: validation, UPDATE of matching products, INSERT of new ones,
    ''' a log entry, then DELETE of the staging table. PRD switches the review and deactivation
    ''' columns, AtualizarCompleto chooses how many columns the UPDATE copies, and TSPED adds
    ''' grouping columns to the INSERT. The result is True only when every step finishes; a
    ''' validation hit or any exception leaves it False. ProgressBar1, lblUltimoRegistro and Origem
    ''' are not used in this body.
    ''' </summary>
    Public Function GravaImportacao(ByRef DataGridView1 As DataGridView, ByRef ProgressBar1 As ToolStripProgressBar, ByRef lblUltimoRegistro As ToolStripStatusLabel, ByVal Origem As String, AtualizarCompleto As Boolean, PRD As String, INTE As String, TSPED As String, UsuarioAlteracao As String) As Boolean

        GravaImportacao = False
        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            'populando a grid com as inconsistências
            SQL = "EXEC PrSPEDCadProdutos @Funcao = 'P'"

            ' A CommandTimeout of 0 lets the procedure and the statements that follow run without
            ' a time limit on the shared command.
            cmd.CommandTimeout = 0
            cmd.CommandText = SQL
            ' A local DataSet is used, so the validation rows stay separate from the grid data the
            ' first method fills.
            Dim DataSet As DataSet = New DataSet
            Dim DataAdapter As OleDbDataAdapter = New OleDbDataAdapter
            DataAdapter.SelectCommand = cmd
            DataAdapter.Fill(DataSet, "Tabela")

            ' Any row returned by the procedure counts as an inconsistency. The rows are shown in
            ' the grid and the import stops before any write.
            If DataSet.Tables(0).Rows.Count <> 0 Then

                DataGridView1.DataSource = DataSet
                DataGridView1.DataMember = "Tabela"
                If DataGridView1.Columns.Count > 0 Then
                    Dim x As Integer
                    ' The last column takes the remaining width (Fill), and every other column
                    ' sizes to its displayed cells, so long text wraps in the final column.
                    For x = 0 To DataGridView1.ColumnCount - 1
                        If x = DataGridView1.ColumnCount - 1 Then
                            DataGridView1.Columns(x).AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
                        Else
                            DataGridView1.Columns(x).AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                        End If
                    Next
                    DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    DataGridView1.AllowUserToAddRows = False
                    DataGridView1.AllowUserToDeleteRows = False
                    DataGridView1.AllowUserToResizeColumns = True
                    DataGridView1.AllowUserToResizeRows = False

                    Dim alternatingCellStyle As New DataGridViewCellStyle()
                    alternatingCellStyle.BackColor = Color.FromArgb(216, 228, 248)
                    DataGridView1.AlternatingRowsDefaultCellStyle = alternatingCellStyle

                    DataGridView1.MultiSelect = True
                    ' The grid is read-only and cannot gain or lose rows, since it only lists the
                    ' problems that blocked the import.
                    DataGridView1.ReadOnly = True
                    DataGridView1.RowHeadersVisible = False
                    DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
                End If

                MsgBox("As Inconsistências relacionadas na Grid foram encontrados. Importação será DESCARTADA!", vbExclamation, "MENSAGEM")
                ' Exit Function returns False, and the Finally block still closes the connection.
                Exit Function

            Else

                ' UPDATE ... FROM joins Produtos to the staging rows by cnpjcpfMandatorio and
                ' Produto, so only products that already exist are changed. It runs before the
                ' INSERT, so rows inserted below are not updated a second time.
                SQL = "UPDATE Produtos SET "
                SQL += "CB                         = o.CB,"
                SQL += "Apelido                    = o.Apelido,"
                SQL += "ProdutoRegistroSped        = o.ProdutoRegistroSped,"
                SQL += "Descricao                  = o.Descricao,"
                SQL += "DataCadastramento          = Getdate()," 'parte do software de decisão
                ' aspas wraps the user name for the SQL text; the same value is written to every
                ' updated row.
                SQL += "UsuarioAlteracao       = " & Funcoes.aspas(UsuarioAlteracao) & ","
                'SOMENTE PRD
                If PRD = "S" Then
                    ' Example: CB '789', Capitulo '8471', Item '3012', Desativado 'N',
                    ' NaoSincBuffer 'N' gives 'C'. If Capitulo or Item is NULL, the concatenation
                    ' is NULL, the test is not true, and the result is ''.
                    SQL += "RevisaoDivergRespostaSolucao = case WHEN isnull(o.CB,'') <> ''  and o.Capitulo+o.Item <> '' and o.Desativado = 'N' and o.NaoSincBuffer = 'N' then 'C' else '' end,"
                    SQL += "RevisaoDivergUsuarioSolucao  = NULL,"
                    SQL += "RevisaoDivergDataHoraSolucao = NULL,"
                    ' Under the same CB, chapter-item and NaoSincBuffer test, a staged Desativado
                    ' other than 'S' becomes 'S'; otherwise the staged value is kept. The
                    ' conditions read the staging row o, not the current product row.
                    SQL += "Desativado = case WHEN isnull(o.CB,'') <> '' and o.Capitulo+o.Item <> '' and o.Desativado <> 'S' and o.NaoSincBuffer = 'N' then 'S' else o.Desativado end,"
                Else
                    ' Without PRD, review fields are reset and every updated product is
                    ' reactivated with 'N'.
                    SQL += "RevisaoDivergRespostaSolucao = '',"
                    SQL += "RevisaoDivergUsuarioSolucao  = NULL,"
                    SQL += "RevisaoDivergDataHoraSolucao = NULL,"
                    SQL += "Desativado = 'N',"
                End If
                'SOMENTE PRD

                If AtualizarCompleto Then
                    SQL += "UnidadeEstoque	        =	o.UnidadeEstoque,"
                    SQL += "UnidadeComercial	    =	o.UnidadeComercial,"
                    SQL += "FatorConvComercial	    =	o.FatorConvComercial,"
                    SQL += "TipoItem	            =	o.TipoItem,"
                    SQL += "GeneroItem	            =	o.GeneroItem,"
                    SQL += "CodigoServico	        =	o.CodigoServico,"
                    SQL += "ContaContabil	        =	o.ContaContabil,"
                    SQL += "CodigoServicoPrestados =	o.CodigoServicoPrestados,"
                    SQL += "ContaContabilEntradas  =	o.ContaContabilEntradas,"
                    SQL += "EX_IPI	                =	o.EX_IPI,"
                    SQL += "capitulo	            =	o.capitulo,"
                    SQL += "item	                =	o.item,"
                    SQL += "DataVigencia	        =	o.DataVigencia,"
                    SQL += "IndicadorPropriedade	=	o.IndicadorPropriedade,"
                    SQL += "CnpjCpfPropriedade	    =	o.CnpjCpfPropriedade,"
                    SQL += "ProdutoReferencialSPED	=	o.ProdutoReferencialSPED,"
                    SQL += "flagCombustivel	    =	o.flagCombustivel,"
                    SQL += "DescricaoFiscal	    =	o.DescricaoFiscal,"
                    SQL += "StatusAtualizacao	    =	o.StatusAtualizacao,"
                    SQL += "FormulacaoDireta	    =	o.FormulacaoDireta,"
                    SQL += "ArmazemSped	        =	o.ArmazemSped,"
                    SQL += "NaoSincBuffer	        =	o.NaoSincBuffer,"
                    SQL += "flagJaUsadoSPED	    =	o.flagJaUsadoSPED,"
                    SQL += "ValorRefVenda	        =	o.ValorRefVenda,"
                    SQL += "QtdeUnitICMSValorPauta =   o.QtdeUnitICMSValorPauta,"
                    SQL += "IgnorarDivergICMS	    =	o.IgnorarDivergICMS,"
                    SQL += "LogEntrega	            =	o.LogEntrega,"
                    SQL += "cProdANP	            =	o.cProdANP,"
                    SQL += "OrigemMercadoria	    =	o.OrigemMercadoria,"
                    SQL += "BloqueadoImpSped	    =	o.BloqueadoImpSped,"
                    SQL += "FlagGenerico	        =	o.FlagGenerico,"
                    SQL += "FlagControlaEstoque	=	o.FlagControlaEstoque,"
                    SQL += "Departamento	        =	o.Departamento,"
                    SQL += "Setor	                =	o.Setor,"
                    SQL += "Grupo	                =	o.Grupo,"
                    SQL += "SubGrupo	            =	o.SubGrupo,"
                    SQL += "Familia	            =	o.Familia,"
                    SQL += "ProdutoEssencial	    =	o.ProdutoEssencial"

                    ' The extra column is added only when this check returns True, with a leading
                    ' comma to keep the list valid either way.
                    If Funcoes.VerificaProdutoInsumoConsumoCreditoICMS(ConnectionStringSPED, Me.CaixaEntrada) Then
                        SQL += ", ProdutoInsumoConsumoCreditoICMS	    =	o.ProdutoInsumoConsumoCreditoICMS"
                    End If
                Else
                    ' Without the full update, only DescricaoFiscal is copied beyond the columns
                    ' set for every row above; no trailing comma, because FROM follows.
                    SQL += "DescricaoFiscal        = o.DescricaoFiscal"
                End If

                SQL += " FROM  Produtos_ImpExp o WITH (NOLOCK)"
                SQL += " WHERE Produtos.cnpjcpfMandatorio = o.cnpjcpfMandatorio"
                SQL += " AND   Produtos.Produto    = o.Produto"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                ' INSERT ... SELECT matches columns by position, so the SELECT list below must
                ' line up one for one with the column list this call returns, including the PRD,
                ' TSPED and ProdutoInsumoConsumoCreditoICMS additions.
                SQL = MontaStringINSERTProdutos("Produtos", False, TSPED)
                If PRD = "S" Then

                    ' Drops the last character of the trimmed header, the closing parenthesis, so
                    ' three review columns can be added before it is restored. For example, "(...,
                    ' X)" becomes "(..., X" and then "(..., X,RevisaoDivergRespostaSolucao,...)".
                    SQL = Mid(SQL.Trim, 1, Len(SQL.Trim) - 1)

                    SQL += ",RevisaoDivergRespostaSolucao"
                    SQL += ",RevisaoDivergUsuarioSolucao"
                    SQL += ",RevisaoDivergDataHoraSolucao"
                    SQL += ")"
                End If

                SQL += " SELECT "

                SQL += " cnpjcpfMandatorio,"
                SQL += " Produto,"
                SQL += " CB,"
                SQL += " Apelido,"
                SQL += " ValorRefVenda,"
                SQL += " QtdeUnitICMSValorPauta,"
                SQL += " ProdutoRegistroSped,"
                SQL += " Descricao,"
                SQL += " DescricaoFiscal,"
                SQL += " UnidadeEstoque,"
                SQL += " UnidadeComercial,"
                SQL += " FatorConvComercial,"
                SQL += " TipoItem,"
                SQL += " GeneroItem,"
                SQL += " CodigoServico,"
                SQL += " CodigoServicoPrestados,"
                SQL += " OrigemMercadoria,"
                SQL += " ContaContabil,"
                SQL += " ContaContabilEntradas,"
                SQL += " EX_IPI,"
                SQL += " Capitulo,"
                SQL += " Item,"
                ' Inside INSERT ... SELECT the alias is ignored; the creation time goes to
                ' whichever column holds this position in the header.
                SQL += " DataCriacao = getdate(),"
                SQL += " UsuarioCriacao,"
                SQL += " IndicadorPropriedade,"
                SQL += " CnpjCpfPropriedade,"
                SQL += " ProdutoReferencialSPED,"
                SQL += " FlagCombustivel,"
                SQL += " BloqueadoImpSPED,"
                SQL += " cProdANP,"
                SQL += " FormulacaoDireta,"
                'SOMENTE PRD
                If PRD = "S" Then
                    ' Both branches add the same Desativado column; they differ only in spacing.
                    SQL += "Desativado,"
                Else
                    SQL += " Desativado, "
                End If
                SQL += " NaoSincBuffer,"
                SQL += " IgnorarDivergICMS,"
                SQL += " ArmazemSped,"
                SQL += " DataCadastramento,"
                SQL += " UsuarioAlteracao,"

                SQL += " DataAlteracaoTela,"
                SQL += " UsuarioAlteracaoTela,"
                SQL += " ProdutoEssencial,"

                ' The same check runs again here so the SELECT matches the header, which must list
                ' this column under the same condition.
                If Funcoes.VerificaProdutoInsumoConsumoCreditoICMS(ConnectionStringSPED, Me.CaixaEntrada) Then
                    SQL += "ProdutoInsumoConsumoCreditoICMS,"
                End If

                ' These seven grouping columns are selected only when TSPED is "S", matching the
                ' header MontaStringINSERTProdutos builds from the same flag.
                If TSPED = "S" Then
                    SQL += "FlagGenerico,"
                    SQL += "FlagControlaEstoque,"
                    SQL += "Departamento,"
                    SQL += "Setor,"
                    SQL += "Grupo,"
                    SQL += "SubGrupo,"
                    SQL += "Familia,"
                End If

                ' FlagJaUsadoSPED has no trailing comma; the PRD columns that follow begin with
                ' their own commas.
                SQL += " FlagJaUsadoSPED"
                If PRD = "S" Then
                    ' Unlike the UPDATE, this test does not check NaoSincBuffer, so a new product
                    ' gets 'C' when CB, chapter and item are filled and Desativado is 'N'.
                    SQL += ",RevisaoDivergRespostaSolucao = case WHEN isnull(CB,'') <> ''  and o.Capitulo+o.Item <> '' and Desativado = 'N' then 'C' else '' end"
                    SQL += ",RevisaoDivergUsuarioSolucao = NULL"
                    SQL += ",RevisaoDivergDataHoraSolucao = NULL"

                End If
                'SOMENTE PRD
                SQL += " FROM Produtos_ImpExp o WITH (NOLOCK)"
                ' NOT EXISTS inserts only staging rows with no product under the same
                ' cnpjcpfMandatorio and Produto, so rows the UPDATE already handled are not
                ' duplicated.
                SQL += " WHERE NOT EXISTS (SELECT 1 FROM Produtos p WITH (NOLOCK)"


                SQL += " WHERE p.cnpjcpfMandatorio = o.cnpjcpfMandatorio"
                SQL += " AND   p.Produto           = o.Produto )"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                Dim ObsLOGProduto As String
                ObsLOGProduto = "Produto Inserido/Atualizado pela Importação"

                'atualiza o LOG COM O UNICO VALOR GRAVADO (INCLUSAO)
                SQL += " FROM Produtos_ImpExp o with (NOLOCK)"
                ' Logs the import through the shared command with the fixed note and the "I" code,
                ' after both writes have run.
                GravarLOGProduto(cmd, "", "", MySettingsUsuarioLogin, ObsLOGProduto, "I", True)

                ' Empties the whole staging table, so the next import starts from new rows only;
                ' it is reached only after the UPDATE, INSERT and log succeed.
                SQL = "DELETE Produtos_ImpExp"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
                ' Only this path sets True; every earlier exit leaves the initial False.
                GravaImportacao = True
            End If

        Catch OleDbExcept As OleDbException
            ' Errors are shown and swallowed, so the caller learns of a failure only from the
            ' False result. Writes that already ran are not rolled back here.
            MsgBox("Mensagem do Banco de Dados: " + OleDbExcept.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Closes the shared connection whether the import finished, was discarded or failed.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Function


End Class

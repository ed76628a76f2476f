' Builds one SQL query that lists products with suggested tax fields and binds the result to a
' DataGridView. The select list is built in k and added to the shared SQL string, followed by
' three date-filtered left joins and then the description, active and NCM filters. The method
' opens the shared DB connection, fills the shared DataSet through cmd and an OleDb adapter, and
' closes the connection in Finally. It returns the SQL text, and it reports database and other
' errors in a message box instead of raising them.
Imports MideFen.TORROREXMonitorFuncoes
Imports System.Data
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Produtos

    Public Function PopulaGridLayoutHipCom(ByRef DataGridView1 As DataGridView, _
                                           ByVal DataBase As String, _
                                           ByVal CapituloNCM As String, _
                                           ByVal ItemNCM As String, _
                                           ByVal LikeInicio As String, _
                                           ByVal LikeFinal As String, _
                                           ByVal IndAtiv As String, _
                                           ByVal CaixaEntrada As String, _
                                           ByVal RegimeEspecialICMS2 As String) As String
        Dim Retorno As String = ""
        ' Only "S" is mapped to "True". The SQL compares the quoted flag with the literals 'True'
        ' and 'False', so any other value, such as "N", matches neither and every regime-specific
        ' WHEN branch is skipped.
        If RegimeEspecialICMS2 = "S" Then RegimeEspecialICMS2 = "True"
        Try

            ' Removes the previous grid columns so the new binding builds them from the result
            ' table.
            DataGridView1.Columns.Clear()
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()
            Dim SADA As String = ""
            Dim k As String = ""
            ' Most layout fields come as a pair: a blank current-value column and a SUGERIDO
            ' column drawn from the joined tables. The blank columns hold each field's place in
            ' the layout.
            k = ""
            'verificar se são MG
            k &= " 'Loja' = '1', "
            k &= " 'PLU' = p.Produto, "
            k &= " 'PLU_DIG' = p.ProdutoRegistroSped, "
            k &= " 'BARRAS' = '', "
            k &= " 'DESCRICAO' = p.Descricao, "
            k &= " 'NCM' = '', "
            k &= " 'NCM SUGERIDO' = p.capitulo + '' + p.item, "
            k &= " 'CEST' = '', "
            k &= " 'CEST SUGERIDO' = Replace(s.CEST,'.',''), "
            k &= " 'ICMS ENTRADA' = '', "
            ' Joins three CASE results as text: the rate, then the CST, then the base reduction,
            ' each with '.00' stripped. Example: with the regime flag True and SaidaICMSAliqECF
            ' 4.5 the result is '0' + '40' + '0' = '0400'. With CSTInd '10' and ICMSAliqOpeInt
            ' 18.00 the first part is '18' and the second is '10'. CASE stops at the first WHEN
            ' that matches, so the regime branch wins over the CST and activity branches.
            k &= "'ENT ICMS SUGERIDO'   =	   case  when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'True' and s.SaidaICMSAliqECF = 4.5 then convert(varchar(1),'0') "
            k &= "when s.CSTInd in ('10','30','70') then replace(convert(varchar(5),s.ICMSAliqOpeInt),'.00','')  "
            ' IndAtiv picks the rate column: 0 uses ICMSAliqOpeInt, 2 the Atc column and 1 the Var
            ' column. ISNULL turns a missing rate into '0', so that part does not make the joined
            ' text NULL.
            k &= "when " & Funcoes.aspas(IndAtiv) & " = 0 then replace(convert(varchar(5),ISNULL(s.ICMSAliqOpeInt,'0')),'.00','')  "
            k &= "when " & Funcoes.aspas(IndAtiv) & " = 2 then replace(convert(varchar(5),ISNULL(s.ICMSAliqOpeIntAtc,'0')),'.00','')  "
            k &= "when " & Funcoes.aspas(IndAtiv) & " = 1 then replace(convert(varchar(5),ISNULL(s.ICMSAliqOpeIntVar,'0')),'.00','') "
            k &= "else convert(varchar(1),'0')  "
            k &= "end  + '' +"
            k &= "case  when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'True' and s.SaidaICMSAliqECF = 4.5 then convert(varchar(2),'40')"
            k &= "else replace(convert(varchar(5),s.CSTInd),'.00','')  "
            k &= "end + '' +"
            k &= "case  when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'True' and s.SaidaICMSAliqECF = 4.5 then convert(varchar(1),'0')"
            k &= "when s.CSTInd in ('20','30','70') then replace(convert(varchar(6),s.ICMSReducOpeInt),'.00','')"
            k &= "when " & Funcoes.aspas(IndAtiv) & " = 0 then replace(convert(varchar(6),ISNULL(s.ICMSReducOpeInt,'0')),'.00','')  "
            k &= "when " & Funcoes.aspas(IndAtiv) & " = 2 then replace(convert(varchar(6),ISNULL(s.ICMSReducOpeIntAtc,'0')),'.00','')  "
            k &= "when " & Funcoes.aspas(IndAtiv) & " = 1 then replace(convert(varchar(6),ISNULL(s.ICMSReducOpeIntVar,'0')),'.00','')  "
            k &= "else convert(varchar(1),'0')  "
            k &= "end, "
            ' Numeric version of the first text part, with the same branch order, so the two agree
            ' for each row.
            k &= " 'ALIQ ICMS ENT SUGERIDO' = case "

            'se estado MG
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'True' and s.SaidaICMSAliqECF = 4.5 then 0 "

            k &= " when s.CSTInd in ('10','30','70') then s.ICMSAliqOpeInt "
            k &= " when " & Funcoes.aspas(IndAtiv) & " = 0 then ISNULL(s.ICMSAliqOpeInt,0)"
            k &= " when " & Funcoes.aspas(IndAtiv) & " = 2 then ISNULL(s.ICMSAliqOpeIntAtc,0)"
            k &= " when " & Funcoes.aspas(IndAtiv) & " = 1 then ISNULL(s.ICMSAliqOpeIntVar,0)"

            k &= " else 0 "
            k &= " end,"
            k &= " 'CST ICMS ENT' = '',"
            k &= " 'CST ICMS ENT SUGERIDO' = case "

            'se estado MG
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'True' and s.SaidaICMSAliqECF = 4.5 then '40' "

            ' Outside the regime case the suggested entry CST is CSTInd as stored. It is NULL when
            ' no ProdutosSefaz row matched.
            k &= " else s.CSTInd "
            k &= " end,"
            k &= " 'REDUC BC ENT' = '', "
            k &= " 'REDUC BC ENT SUGERIDO' = case "

            'se estado MG
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'True' and s.SaidaICMSAliqECF = 4.5 then 0 "

            k &= " when s.CSTInd in ('20','30','70') then s.ICMSReducOpeInt"
            k &= " when " & Funcoes.aspas(IndAtiv) & " = 0 then ISNULL(s.ICMSReducOpeInt,0)"
            k &= " when " & Funcoes.aspas(IndAtiv) & " = 2 then ISNULL(s.ICMSReducOpeIntAtc,0)"
            k &= " when " & Funcoes.aspas(IndAtiv) & " = 1 then ISNULL(s.ICMSReducOpeIntVar,0)"

            k &= " else 0 "
            k &= " end,"
            k &= " 'ALIQ ST ENT' = '', "
            ' An ST rate is suggested only for CSTInd 10, 30 or 70; any other CST gives 0.
            k &= " 'ALIQ ST ENT SUGERIDO' = case "
            k &= " when s.CSTInd in ('10','30','70') then s.ICMSAliqFinalOpeInt"
            k &= " else 0 "
            k &= " end, "
            k &= " 'ICMS SAIDA' = '', "
            k &= " 'ALIQ ICMS SAI' = '', "
            ' Joins the output rate, CST and reduction, each part passed through TRY_convert to
            ' varchar(5). If a value does not fit, TRY_convert returns NULL, and with + the whole
            ' text becomes NULL under SQL Server's default settings. The outer replace strips
            ' '.00' again from the joined text.
            k &= "'SAI ICMS SUGERIDO'		=	replace(TRY_convert(varchar(5),case  "
            k &= " when s.SaidaCSTECF = '40' then convert(varchar(1),'0')  "
            k &= " when s.SaidaCST = '60' and s.SaidaCSTECF = '60' and s.CSTInd in ('10','30','70') then replace(convert(varchar(5),s.ICMSAliqOpeInt),'.00','')"
            'se estado MG
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'True' and s.ArtigoVar = '74' then replace(convert(varchar(5),iu.SaidaICMSAliqECFRE),'.00','')"
            ' This branch fires only when the caller passes the literal "False". Its CST part is
            ' then '20'.
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'False' and s.SaidaICMSAliqECF = 11 then replace(convert(varchar(5),s.SaidaICMSAliq),'.00','')  "
            k &= " else replace(convert(varchar(5),s.SaidaICMSAliq),'.00','')  "
            k &= " end) + '' +"
            k &= " TRY_convert(varchar(5),case  when s.SaidaCSTECF = '40' then replace(convert(varchar(5),s.SaidaCSTECF),'.00','')  "
            k &= " when s.SaidaCST = '60' and s.SaidaCSTECF = '60' and s.CSTInd in ('30','70') then replace(convert(varchar(5),s.CSTInd),'.00','')  "
            'se estado MG
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'True' and s.ArtigoVar = '74' then replace(convert(varchar(2),iu.SaidaCSTRE),'.00','')  "
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'False' and s.SaidaICMSAliqECF = 11 then  replace(convert(varchar(2),'20'),'.00','')  "
            k &= " else replace(convert(varchar(5),s.SaidaCST),'.00','')  "
            k &= " end) + '' +"
            k &= " TRY_convert(varchar(5),case "
            'se estado MG
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'True' and s.ArtigoVar = '74' then 0 "
            ' ArtigoVar '74' without the regime flag uses the final-consumer reduction. The regime
            ' branch just above is checked first and forces 0.
            k &= " when s.ArtigoVar = '74' then replace(s.SaidaICMSAliqConsFinalReducao,'.00','') "
            k &= " when s.CSTInd in ('30','70') then replace(s.ICMSReducOpeInt,'.00','')"
            k &= " when s.SaidaCSTECF = '40' then 0 "
            'se estado MG
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'False' and s.SaidaICMSAliqECF = 11 and s.SaidaICMSAliq = 12 then 8.33 "
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'False' and s.SaidaICMSAliqECF = 11 and s.SaidaICMSAliq = 18 then 38.89"
            k &= " else replace(s.SaidaICMSAliqReducao,'.00','') "
            k &= " end),'.00',''), "

            ' The numeric output columns repeat the WHEN order of the text column above, so both
            ' pick the same branch for a row.
            k &= " 'ALIQ ICMS SAI SUGERIDO'	=  case "
            k &= " when s.SaidaCSTECF = '40' then 0 "
            k &= " when s.SaidaCST = '60' and s.SaidaCSTECF = '60' and s.CSTInd in ('10','30','70') then s.ICMSAliqOpeInt "
            'se estado MG
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'True' and s.ArtigoVar = '74' then iu.SaidaICMSAliqECFRE "
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'False' and s.SaidaICMSAliqECF = 11 then s.SaidaICMSAliq "
            k &= " else s.SaidaICMSAliq "
            k &= " end,"
            k &= " 'CST ICMS SAI' =  '', "
            k &= " 'CST ICMS SAI SUGERIDO' = case "
            k &= " when s.SaidaCSTECF = '40' then s.SaidaCSTECF "
            k &= " when s.SaidaCST = '60' and s.SaidaCSTECF = '60' and s.CSTInd in ('30','70') then s.CSTInd "
            'se estado MG
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'True' and s.ArtigoVar = '74' then iu.SaidaCSTRE "
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'False' and s.SaidaICMSAliqECF = 11 then  '20' "
            k &= " else s.SaidaCST "
            k &= " end,"
            k &= " 'REDUC BC  SAI' = '', "
            k &= " 'REDUC BC  SAI SUGERIDO'  =  case "
            'se estado MG
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'True' and s.ArtigoVar = '74' then 0 "
            k &= " when s.ArtigoVar = '74' then s.SaidaICMSAliqConsFinalReducao "
            k &= " when s.CSTInd in ('30','70') then s.ICMSReducOpeInt"
            k &= " when s.SaidaCSTECF = '40' then 0 "
            'se estado MG
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'False' and s.SaidaICMSAliqECF = 11 and s.SaidaICMSAliq = 12 then 8.33 "
            k &= " when " & Funcoes.aspas(RegimeEspecialICMS2) & " = 'False' and s.SaidaICMSAliqECF = 11 and s.SaidaICMSAliq = 18 then 38.89"
            k &= " else s.SaidaICMSAliqReducao "
            k &= " end, "
            k &= "'ALIQ ST SAI' = '', "
            k &= "'ALIQ ST SAI SUGERIDO' =  case "
            k &= " when s.CSTInd in ('10','30','70') then s.ICMSAliqFinalOpeInt"
            k &= " when s.SaidaCSTECF = '40' then 0 "
            k &= " when s.SaidaCST = '60' and s.SaidaCSTECF = '60' and s.CSTInd in ('10','30','70') then s.ICMSAliqFinalOpeInt "
            k &= " else 0 "
            k &= " end, "
            k &= " 'PIS/COFINS ENT' = '', "
            k &= " 'CST PIS/COFINS ENT' = '', "
            ' The PIS/COFINS CSTs and the revenue nature come from ProdutosFederal. They are NULL
            ' when no federal row is in force on the reference date.
            k &= " 'CST PIS/COFINS ENT SUGERIDO' = f.CSTPis, "
            k &= " 'PIS/COFINS SAI' = '', "
            k &= " 'CST PIS/COFINS SAI' = '', "
            k &= " 'CST PIS/COFINS SAI SUGERIDO' = f.CSTPisSaida, "
            k &= " 'NAT RECEITA' = '', "
            k &= " 'NAT RECEITA SUGERIDO' = f.NatRecPIS, "
            k &= " 'IVA' = '', "
            k &= " 'IVA SUGERIDO' = s.IVAOpeInt, "
            k &= "'PVV' = '', "
            ' PVV SUGERIDO is the fixed text '0.00' for every row.
            k &= "'PVV SUGERIDO' = '0.00' "
            SQL = "SELECT "
            SQL &= k
            ' The NOLOCK hints read without shared locks, so rows in the middle of a change can
            ' appear.
            SQL &= " FROM Produtos p (NOLOCK)"
            SQL &= " left Join ProdutosFederal f (nolock) "
            SQL &= " ON (	f.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL &= "		and	f.Produto = p.Produto"

            ' The reference date goes through CDate and is formatted yyyy/MM/dd. A row joins only
            ' when that date lies within its VigenciaInicio to VigenciaFinal range. The left join
            ' keeps products with no such row, and their suggested columns come back NULL. If more
            ' than one row is in force, the product appears more than once.
            SQL &= " and  f.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  f.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            ' The text from Funcoes.AjustaAtividade for IndAtiv and alias f is placed inside the
            ' ON clause, so it narrows the federal join rather than removing products.
            SQL &= Funcoes.AjustaAtividade(IndAtiv, "f")

            SQL &= " )"

            SQL &= " left Join ProdutosSefaz s (nolock) "
            SQL &= " ON (	s.cnpjcpfMandatorio	= p.cnpjcpfMandatorio"
            SQL &= "		and	s.Produto = p.Produto"

            SQL &= " and  s.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  s.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " )"

            'se estado MG
            SQL &= " left Join [BRANCO].LANROBEX.dbo.EFDMatrizProdutosSefaz iu (nolock) "
            ' iu is matched on Produto and the date only, not on cnpjcpfMandatorio. It supplies
            ' the regime-specific output rate and CST used by the ArtigoVar '74' branches.
            SQL &= " ON (	iu.Produto = p.Produto"
            SQL &= " and  iu.VigenciaInicio	<= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " and  iu.VigenciaFinal	>= " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd"))
            SQL &= " )"

            ' An empty LikeInicio leaves the description unfiltered.
            If LikeInicio.Trim.Length <> 0 Then
                If LikeInicio = LikeFinal Then
                    ' Equal bounds give a prefix search, with single quotes doubled inside the
                    ' literal.
                    SQL &= " where p.Descricao LIKE '" & Replace(LikeInicio, "'", "''") & "%'"
                Else
                    ' Different bounds give a range over the first character only. For example,
                    ' "Arroz" and "Cafe" give LIKE '[A-C]%'.
                    SQL &= " WHERE p.Descricao LIKE '[" & Replace(Mid(LikeInicio, 1, 1), "'", "''") & "-" & Replace(Mid(LikeFinal, 1, 1), "'", "''") & "]%'"
                End If
            Else
                ' 1 = 1 lets each later filter start with " and" whichever branch ran.
                SQL &= " where 1 = 1"
            End If
            ' SomenteAtivos is shared state read here. A NULL Desativado counts as active.
            If SomenteAtivos Then SQL &= " and isnull(p.Desativado, 'N') = 'N'"
            ' Only the first four characters of the chapter and item are compared. The item filter
            ' applies only when a chapter is given.
            If CapituloNCM.Trim.Length <> 0 Then
                SQL &= " and p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                If ItemNCM.Trim.Length <> 0 Then
                    SQL &= " and p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                End If
            End If
            SQL &= " order by Apelido"
            ' The SQL is stored before execution, so the caller gets the text even if Fill fails.
            ' An exception raised before this line leaves the return value empty.
            Retorno = SQL
            cmd.CommandText = SQL
            Dim da As New OleDb.OleDbDataAdapter
            da.SelectCommand = cmd
            ' Fill loads the rows into the named table of the shared DataSet, and the grid binds
            ' to that table through DataMember.
            da.Fill(DataSet, "TabProdutosRevisaoTributaria")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosRevisaoTributaria"
        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Runs on success and on error alike, and closes the connection only when it is open.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return Retorno
    End Function


End Class

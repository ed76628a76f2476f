' Monthly rural-producer balance calculation, maintenance of an authorized CFOP list, two CFOP
' list views built from that list, and a CIAP credit report. Each method opens its own OleDb
' connection from the string it is given and builds SQL text by concatenation. Errors are shown in
' a message box, and the connection is closed in Finally, so no method shares connection state
' with another. SalvarCFOP_FECP changes FECP_CFOP, which decides which list
' PopularListViewCFOPSAutorizados_FECP puts a CFOP into. CalculaSaldoProdutorRural reads the R1400
' rows it wrote for the previous month, so months are meant to be processed in order.
Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Math
Imports System.Web.Mail
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Security.AccessControl
Imports System.Management
Imports System.Threading.Thread
Imports System.Xml.XPath
Imports System.Xml.Serialization

Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Imports Ionic.Utils.Zip
Imports Ionic.Zip
Imports ICSharpCode.SharpZipLib.Core

Imports RalvaNia.wsRFD
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Drawing2D
Imports RFDCripto.RFDCripto
Imports RestSharp
Imports MideFen.Relatorio

Partial Public Class TORROREXMonitorFuncoes


    ''' <summary>
    ''' Rebuilds this month's R1400 rows for rural producers (MUN 'P_RURAL', Origem 'I') of one
    ''' CaixaEntrada. One SQL batch sums the month's purchases, optional returns and the prior
    ''' month's carried balance per participant, then the old rows are deleted and one row per
    ''' participant is inserted. Failures are only shown in a message box and the method returns, so
    ''' callers get no error back.
    ''' </summary>
    Public Sub CalculaSaldoProdutorRural(ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal connectionString As String, _
                                         ByVal Ano As String, ByVal Mes As String, IncluirDevolucoes As Boolean)

        Dim ConnectionStringDB As OleDbConnection = New OleDbConnection
        Dim commandDB As OleDbCommand = New OleDbCommand
        Dim sql As String = ""
        Dim dataadapterDB As OleDbDataAdapter = New OleDbDataAdapter
        Dim ds As DataSet = New DataSet

        Dim CodItem As String = ""
        Dim VL_ENTRADA_TOTAL As Decimal = 0
        Dim VL_ENTRADA As Decimal = 0
        Dim VL_SAIDA As Decimal = 0
        Dim VL_DEVOLUCAO As Decimal = 0
        Dim VL_SLD_ANTERIOR As Decimal = 0
        Dim VL_SLD_PERIODO As Decimal = 0

        ConnectionStringDB.ConnectionString = connectionString
        commandDB.Connection = ConnectionStringDB
        ' A timeout of 0 lets the batch run with no time limit.
        commandDB.CommandTimeout = 0

        Try
            If ConnectionStringDB.State = ConnectionState.Closed Then
                ConnectionStringDB.Open()
            End If

            ds.Clear()

            ' Doubling any closing bracket keeps the database name valid inside the [..]
            ' delimiters used in every statement below.
            Dim BancoCentralizador As String = Centralizador.Replace("]", "]]")

            ' Incluída em 22/04/2022
            ' INICIO - ALTERAÇÃO DO PRODUTOR RURAL
            sql = "SELECT COD_ITEM = COD_PART,"
            ' The constant MUN tag groups all rural producers together and is the key used later
            ' to find, delete and reinsert this method's rows in R1400.
            sql += " MUN = 'P_RURAL',"
            sql += " ValorItem  = SUM(  ISNULL(c.C170_VL_ITEM,0)),"
            ' The entry value is the item value less discount, plus freight, insurance, other
            ' charges, import tax, ICMS ST and IPI; ISNULL turns each missing part into 0. For
            ' example, item 1000, discount 50 and IPI 100 give 1050.
            sql += " VL_ENTRADA  = SUM(  ISNULL(c.C170_VL_ITEM,0) - "
            sql += " ISNULL(c.C170_VL_DESC,0) + "
            sql += " ISNULL(c.C170_VL_FRT,0) +"
            sql += " ISNULL(c.C170_VL_SEG,0) + "
            sql += " ISNULL(c.C170_VL_OUT_DA,0) + "
            sql += " ISNULL(c.C170_ValorII,0) + "
            sql += " ISNULL(c.C170_VL_ICMS_ST,0) + "
            sql += " ISNULL(c.C170_VL_IPI,0)),"
            sql += " VL_DEVOLUCAO = TRY_CONVERT(decimal(12,2),0),"
            sql += " VL_SLD_ANTERIOR = Convert(decimal(12,2),0),"
            sql += " VL_SLD_PERIODO  = Convert(decimal(12,2),0),"
            sql += " VALOR = Convert(decimal(12,2),0)"
            ' SELECT INTO creates #t with the column types of this first query, and the later
            ' INSERT #t statements must supply columns in this same order.
            sql += " Into #t"
            ' Documents are joined to participants through COD_PART = cnpjcpf.
            sql += " FROM  [" & BancoCentralizador & "]..Buffer_C100 c, [" & BancoCentralizador & "]..Participante p"
            sql += " WHERE CaixaEntrada                =" & aspas(CaixaEntrada)
            sql += " AND   ANO                         =" & aspas(Ano)
            sql += " AND   MES                         =" & aspas(Mes)
            sql += " AND   p.cnpjcpf                   = c.COD_PART"
            ' IND_OPER '0' selects entry documents, and COD_SIT 02 and 03 are left out.
            sql += " AND   IND_OPER                    = '0'"
            sql += " AND   COD_SIT NOT IN ('02','03')"
            ' Only participants flagged 'P' in Ativ39ICMS are counted as rural producers.
            sql += " AND   p.Ativ39ICMS                = 'P'"
            sql += " GROUP BY c.COD_PART"

            ' When returns are included they add separate rows to #t, with only VL_DEVOLUCAO set,
            ' for the same participant key.
            If IncluirDevolucoes = True Then
                'DevolucoesEmitidas --
                sql += " Insert #t"
                sql += " SELECT COD_ITEM = COD_PART,"
                sql += " MUN = 'P_RURAL',"
                sql += " ValorItem = Convert(decimal(12,2),0),"
                sql += " VL_ENTRADA = Convert(decimal(12,2),0),"
                sql += " VL_DEVOLUCAO = SUM(ISNULL(c.C170_VL_ITEM,0) - "
                sql += "		ISNULL(c.C170_VL_DESC,0) + "
                sql += "		ISNULL(c.C170_VL_FRT,0) +"
                sql += "		ISNULL(c.C170_VL_SEG,0) + "
                sql += "		ISNULL(c.C170_VL_OUT_DA,0) + "
                sql += "		ISNULL(c.C170_ValorII,0) + "
                sql += "		ISNULL(c.C170_VL_ICMS_ST,0) + "
                sql += "		ISNULL(c.C170_VL_IPI,0)),"
                sql += "  VL_SLD_ANTERIOR = Convert(decimal(12,2),0),"
                sql += "  VL_SLD_PERIODO = Convert(decimal(12,2),0),"
                sql += "  VALOR = Convert(decimal(12,2),0)"
                sql += " FROM  [" & BancoCentralizador & "]..Buffer_C100 c, [" & BancoCentralizador & "]..Participante p"
                sql += " WHERE CaixaEntrada                =" & aspas(CaixaEntrada)
                sql += " AND   ANO                         =" & aspas(Ano)
                sql += " AND   MES                         =" & aspas(Mes)
                sql += " AND   p.cnpjcpf                   = c.COD_PART"
                ' IND_OPER '1' selects exit documents, limited to the four CFOPs listed on the
                ' next lines.
                sql += " AND   IND_OPER                    = '1'"
                sql += " AND   COD_SIT NOT IN ('02','03') "
                sql += " AND	  C170_cfop in ('5202','6202','5411','6411') "
                sql += " AND   p.Ativ39ICMS                = 'P' "
                sql += " GROUP BY c.COD_PART "
            End If

            ' Saldos Iniciais 
            sql += " Insert #t"
            ' The carried balance comes from the previous month's R1400 rows, so a month run
            ' before its predecessor starts from a zero prior balance.
            sql += " SELECT COD_ITEM,"
            sql += " MUN,"
            sql += " ValorItem  = Convert(decimal(12,2),0),"
            sql += " VL_ENTRADA = Convert(decimal(12,2),0),"
            sql += " VL_DEVOLUCAO = Convert(decimal(12,2),0),"
            ' The previous month's VL_SLD_PERIODO becomes this month's VL_SLD_ANTERIOR, which
            ' chains the carried amount from month to month.
            sql += " VL_SLD_ANTERIOR = VL_SLD_PERIODO,"
            sql += " VL_SLD_PERIODO = Convert(decimal(12,2),0) ,"
            sql += " VALOR = Convert(decimal(12,2),0)"
            sql += " FROM [" & BancoCentralizador & "]..R1400"
            ' Ano also goes through numeric subtraction here, so it must be numeric text as well.
            sql += " WHERE ANO                       =" & aspas(If(CInt(Mes) = 1, CStr(Ano - 1), Ano))
            ' Mes is converted to a number for the subtraction, so it must be numeric text. For
            ' January the carried balance is looked up in December of the previous year.
            sql += " AND MES                         =" & aspas(If(CInt(Mes) = 1, 12, Mes - 1))
            sql += " AND CaixaEntrada                =" & aspas(CaixaEntrada)
            ' Only rows written by this same method (Origem 'I', MUN 'P_RURAL') are read back as
            ' opening balances.
            sql += " AND Origem                      ='I'"
            sql += " AND MUN = 'P_RURAL'"

            ' The final SELECT of the batch is the result set the adapter fills. It merges the
            ' purchase, return and balance rows of each participant into one row.
            sql += " SELECT COD_ITEM,"
            sql += " MUN,"
            sql += " ValorItem = SUM(ValorItem),"
            sql += " VL_ENTRADA = SUM(VL_ENTRADA),"
            sql += " VL_DEVOLUCAO = SUM(VL_DEVOLUCAO),"
            sql += " VL_SLD_ANTERIOR = SUM(VL_SLD_ANTERIOR),"
            sql += " VL_SLD_PERIODO = SUM(VL_SLD_PERIODO),"
            sql += " VALOR = SUM(VALOR)"
            sql += " FROM  #t"
            ' This WHERE acts on the single #t rows before grouping, so a purchase row whose
            ' ValorItem is zero or less is dropped, while return and balance rows stay if they are
            ' non-zero.
            sql += " WHERE (ValorItem > 0 or VL_DEVOLUCAO <> 0 or VL_SLD_ANTERIOR <> 0) "
            sql += " GROUP BY COD_ITEM,MUN"


            commandDB.CommandText = sql
            dataadapterDB.SelectCommand = commandDB
            ' The merged rows are kept in memory under the name TabelaR1400 before anything is
            ' deleted, so the delete below cannot affect what is read.
            dataadapterDB.Fill(ds, "TabelaR1400")

            ' ACUMULA OS VALORES
            CodItem = ""

            ' Deleting this month's earlier results first lets the method be run again for the
            ' same month without duplicating rows.
            sql = "DELETE FROM [" & BancoCentralizador & "]..R1400"
            sql += " WHERE ANO             =" & aspas(Ano)
            sql += " AND   MES             =" & aspas(Mes)
            sql += " AND   CaixaEntrada    =" & aspas(CaixaEntrada)
            sql += " AND   Origem          ='I'"
            sql += " AND   MUN = 'P_RURAL'"
            commandDB.CommandText = sql
            commandDB.ExecuteNonQuery()

            ' One INSERT is sent per merged participant row. An empty result leaves the month with
            ' no P_RURAL rows after the delete.
            For aux = 0 To ds.Tables("TabelaR1400").Rows.Count - 1

                CodItem = ds.Tables("TabelaR1400").Rows(aux)("Cod_Item").ToString.Trim

                ' INCLUIR
                VL_DEVOLUCAO = 0
                VL_ENTRADA = 0

                ' The thirteen columns listed here must match, in order, the thirteen values
                ' appended below.
                sql = " INSERT INTO [" & BancoCentralizador & "]..R1400 ( ANO, MES, CaixaEntrada, COD_ITEM, MUN,VL_ENTRADA,VL_DEVOLUCAO,VL_SLD_ANTERIOR,VL_SLD_PERIODO, VALOR, Origem, ValorItem, VALOR_DEVOLUCAO_COM_SLD_ANTERIOR "
                sql += ") VALUES ("
                sql += aspas(Ano) & ","
                sql += aspas(Mes) & ","
                sql += aspas(CaixaEntrada) & ","
                sql += aspas(ds.Tables("TabelaR1400").Rows(aux)("COD_ITEM").ToString.Trim) & ","
                sql += aspas(ds.Tables("TabelaR1400").Rows(aux)("MUN").ToString.Trim) & ","
                sql += SQLDecimal(ds.Tables("TabelaR1400").Rows(aux)("VL_ENTRADA").ToString.Trim) & ","
                sql += SQLDecimal(CDec(ds.Tables("TabelaR1400").Rows(aux)("VL_DEVOLUCAO").ToString.Trim)) & ","
                sql += SQLDecimal(CDec(ds.Tables("TabelaR1400").Rows(aux)("VL_SLD_ANTERIOR").ToString.Trim)) & ","
                ' The local VL_DEVOLUCAO holds the returns plus the prior balance, and VL_ENTRADA
                ' then holds what is left of the entries after subtracting both.
                VL_DEVOLUCAO = CDec(ds.Tables("TabelaR1400").Rows(aux)("VL_SLD_ANTERIOR").ToString.Trim) + CDec(ds.Tables("TabelaR1400").Rows(aux)("VL_DEVOLUCAO").ToString.Trim)
                VL_ENTRADA = CDec(ds.Tables("TabelaR1400").Rows(aux)("VL_ENTRADA").ToString.Trim) - VL_DEVOLUCAO
                ' Only a shortfall is carried forward as VL_SLD_PERIODO. For example, entry 1000,
                ' returns 300 and prior balance 900 give 1000 - 1200 = -200, so 200 is stored and
                ' becomes next month's VL_SLD_ANTERIOR. An entry of 1500 would store 0.
                If VL_ENTRADA < 0 Then
                    sql += SQLDecimal(VL_ENTRADA * -1) & ","
                Else
                    sql += SQLDecimal(0) & ","
                End If
                ' VALOR uses the plain item value instead of the entry value, so with ValorItem
                ' 950 in the example above it is 950 - 1200 = -250, and it may be negative.
                sql += SQLDecimal((CDec(ds.Tables("TabelaR1400").Rows(aux)("ValorItem").ToString.Trim) - VL_DEVOLUCAO)) & ","
                sql += "'I',"
                sql += SQLDecimal(ds.Tables("TabelaR1400").Rows(aux)("ValorItem").ToString.Trim) & ","
                ' This last column keeps the signed difference of entry minus returns and prior
                ' balance, which is -200 in the example, even when VL_SLD_PERIODO is 0.
                sql += SQLDecimal(CDec(ds.Tables("TabelaR1400").Rows(aux)("VL_ENTRADA").ToString.Trim) - (CDec(ds.Tables("TabelaR1400").Rows(aux)("VL_DEVOLUCAO").ToString.Trim) + CDec(ds.Tables("TabelaR1400").Rows(aux)("VL_SLD_ANTERIOR").ToString.Trim)))
                sql += ")"

                commandDB.CommandText = sql
                commandDB.ExecuteNonQuery()

            Next
            ' FIM - ALTERAÇÃO DO PRODUTOR RURAL

        Catch ex As OleDbException
            ' Database errors and other errors are only reported here, so a failure midway leaves
            ' R1400 with whatever statements had already run.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If ConnectionStringDB.State = ConnectionState.Open Then
                ConnectionStringDB.Close()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Adds ("I") or removes ("D") one CFOP in FECP_CFOP. With any other Opcao the command text
    ''' stays empty, and executing it raises an error that the general handler shows.
    ''' </summary>
    Public Sub SalvarCFOP_FECP(ByVal ConnectionStringDB As String, ByVal Opcao As String, CFOP As String)

        Dim connection As OleDbConnection = New OleDbConnection
        Dim command As OleDbCommand = New OleDbCommand
        Dim sql As String = ""

        connection.ConnectionString = ConnectionStringDB
        command.Connection = connection

        Try
            If connection.State = ConnectionState.Closed Then
                connection.Open()
            End If

            If Opcao = "I" Then
                ' incluir cfop     
                sql = "insert FECP_CFOP ("
                sql += "CFOP"
                sql += ") values ("
                sql += aspas(CFOP) & ")"
            ElseIf Opcao = "D" Then
                ' exluir CFOP
                sql = "delete FECP_CFOP"
                sql += " where CFOP = " & aspas(CFOP)
            End If

            ' Both branches run through this one statement, and the affected row count is not
            ' checked, so deleting a CFOP that is not present passes silently.
            command.CommandText = sql
            command.ExecuteNonQuery()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Fills lstCxNao with CFOPs from the master CFOP table that are not in FECP_CFOP and lstCxSim
    ''' with those that are. Codes are compared after removing dots, trimming trailing spaces and
    ''' keeping the first four characters. FiltroCFOP narrows only the first list and is not
    ''' modified, although it is passed ByRef.
    ''' </summary>
    Public Sub PopularListViewCFOPSAutorizados_FECP(ByRef lstCxSim As ListView, ByRef lstCxNao As ListView, ByRef FiltroCFOP As String, ByVal ConnectionStringDB2 As String)

        Dim connection As OleDbConnection = New OleDbConnection
        Dim command As OleDbCommand = New OleDbCommand
        Dim sql As String = ""

        connection.ConnectionString = ConnectionStringDB2
        command.Connection = connection

        ' Both lists are cleared and given their column before the connection opens, so a
        ' connection failure leaves them empty instead of stale.
        FormatListViewTelas(lstCxNao)
        FormatListViewTelas(lstCxSim)

        Dim i As ListViewItem
        Dim dr As OleDbDataReader

        Try
            If connection.State = ConnectionState.Closed Then
                connection.Open()
            End If

            ' BUSCA CFOPs não autorizados
            sql = "SELECT CFOP = Left(Rtrim(Replace(m.CFO,'.','')),4) FROM BRANCO.MYGASGER.DBO.TaldaToMatrizCFOP m with (NOLOCK) "
            sql += " WHERE not exists (SELECT 1 FROM FECP_CFOP u with (NOLOCK) "
            sql += " where u.CFOP = Left(Rtrim(Replace(m.CFO,'.','')),4)) and len(Left(Rtrim(Replace(m.CFO,'.','')),4)) = 4"

            ' A filter of length N is compared with the first N characters of the cleaned code.
            ' For example, "51" keeps codes starting with 51, and an empty filter or one longer
            ' than four characters applies no filter.
            If Len(FiltroCFOP) = 1 Then
                sql += " and Left(Rtrim(Replace(m.CFO,'.','')),1) like '%" & FiltroCFOP.Replace("'", "''") & "%'"
            ElseIf Len(FiltroCFOP) = 2 Then
                sql += " and Left(Rtrim(Replace(m.CFO,'.','')),2) like '%" & FiltroCFOP.Replace("'", "''") & "%'"
            ElseIf Len(FiltroCFOP) = 3 Then
                sql += " and Left(Rtrim(Replace(m.CFO,'.','')),3) like '%" & FiltroCFOP.Replace("'", "''") & "%'"
            ElseIf Len(FiltroCFOP) = 4 Then
                sql += " and Left(Rtrim(Replace(m.CFO,'.','')),4) like '%" & FiltroCFOP.Replace("'", "''") & "%'"
            End If

            sql += " order by CFOP"

            command.CommandText = sql
            dr = command.ExecuteReader
            While dr.Read()
                i = lstCxNao.Items.Add(dr("CFOP").ToString.Trim)
            End While
            dr.Close()

            ' BUSCA CFOPs autorizados
            sql = "SELECT CFOP = Left(Rtrim(Replace(m.CFO,'.','')),4) FROM BRANCO.MYGASGER.DBO.TaldaToMatrizCFOP m with (NOLOCK) "
            sql += " WHERE exists (SELECT 1 FROM FECP_CFOP u with (NOLOCK) "
            sql += " where u.CFOP = Left(Rtrim(Replace(m.CFO,'.','')),4)) and len(Left(Rtrim(Replace(m.CFO,'.','')),4)) = 4"
            sql += " order by CFOP"

            command.CommandText = sql
            dr = command.ExecuteReader
            While dr.Read()
                i = lstCxSim.Items.Add(dr("CFOP").ToString.Trim)
            End While
            dr.Close()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Prepares a list view for multi-row selection in Details view. Only the two CFOP lists get
    ''' their single "CFOP" column rebuilt, so any other list view must already have a column,
    ''' because column 0 is set below unconditionally.
    ''' </summary>
    Public Sub FormatListViewTelas(ByRef ListView As ListView)

        ListView.Items.Clear()
        ListView.Items.Clear()

        ListView.HideSelection = False
        ListView.MultiSelect = True
        ListView.FullRowSelect = True
        ListView.AllowColumnReorder = False
        ListView.AllowDrop = True
        ListView.View = System.Windows.Forms.View.Details

        ' The check is made on the control's Name, so renaming either list on the form would skip
        ' the column setup.
        If ListView.Name = "lstCxNao" Or ListView.Name = "lstCxSim" Then
            ListView.Columns.Clear()
            ListView.Columns.Add("CFOP")
            ListView.Columns(0).Width = 130
        End If

        ListView.Columns(0).TextAlign = HorizontalAlignment.Left

    End Sub


    ''' <summary>
    ''' Asks for confirmation, reads the G110 and G126 data of one period, fills a typed table and
    ''' shows it in a modal report viewer. The connection stays open until the viewer is closed,
    ''' when Finally runs.
    ''' </summary>
    Public Sub RelatorioCIAPCreditosApropriarNoPeriodo(ByVal Ano As String, ByVal Mes As String, _
                                        ByVal CaixaEntrada As String, ByVal CaixaEntradaNome As String, _
                                        ByVal ConnectionStringDB As String)

        Dim Titulo As String = "Relatório Simplificado de Crédito a Apropriar no Período (CIAP)"

        If MsgBox("Deseja imprimir o Relatório " & Titulo & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim connection As OleDbConnection = New OleDbConnection

        Try

            Dim tabela As New CIAPCreditosApropriarDataTable
            tabela.Namespace = "CIAPCreditosApropriar"
            Dim command As OleDbCommand = New OleDbCommand
            Dim sql As String = ""
            Dim dataadapterDB As OleDbDataAdapter = New OleDbDataAdapter
            Dim tabelaRow As CIAPCreditosApropriarRow
            Dim inicio As Boolean

            connection.ConnectionString = ConnectionStringDB
            command.Connection = connection

            If connection.State = ConnectionState.Closed Then
                connection.Open()
            End If

            ' G110 is left-joined to G126 on CaixaEntrada, Ano and Mes, and the rows are grouped
            ' by the G126 start month. Each result row therefore carries that month's installment
            ' total and the MAX of G110's ICMS_APROP for the period.
            sql = "SELECT "
            sql += " ValorICMSApropriarG125 = MAX(g110.ICMS_APROP),"
            sql += " FORMAT(g126.DT_INI,'MM/yyyy') AS PeriodoCreditoG126,"
            sql += " SUM(g126.VL_PARC_APROP) as ValorICMSApropriarG126"
            sql += " FROM G110 g110 with (nolock)"
            ' With no G126 rows the left join still yields one row, with an empty G126 period and
            ' a zero G126 credit, as long as G110 has the period.
            sql += " LEFT JOIN G126 g126 with (nolock)"
            sql += "  ON g126.CaixaEntrada = g110.CaixaEntrada"
            sql += " AND g126.Ano = g110.Ano"
            sql += " AND g126.Mes = g110.Mes"
            sql += " WHERE "
            sql += "     g110.CaixaEntrada = " & aspas(CaixaEntrada)
            sql += " AND g110.Ano = " & aspas(Ano)
            sql += " AND g110.Mes = " & aspas(Mes)
            sql += " GROUP by FORMAT(G126.DT_INI,'MM/yyyy')"

            command.CommandText = sql
            Dim dr As OleDbDataReader = command.ExecuteReader
            ' Vamos usar ela sempre e algumas vezes gerar uma no primeiro LOOP enquanto houver dados
            inicio = True
            While dr.Read()

                tabelaRow = tabela.NewRow()

                If inicio = True Then
                    ' The decimal text may carry a comma separator, so it is turned into a dot
                    ' because Val reads only a dot as the decimal point. For example, "1234,56"
                    ' becomes 1234.56. A value of zero or less leaves the G125 fields unset.
                    If Val(dr("ValorICMSApropriarG125").ToString.Trim.Replace(",", ".")) > 0 Then
                        tabelaRow.PeriodoCreditoG125 = Strings.Format(CDbl(Mes), "00") & "/" & Strings.Format(CDbl(Ano), "0000")
                        tabelaRow.CreditoApuradoG125 = Strings.Format(Val(dr("ValorICMSApropriarG125").ToString.Trim.Replace(",", ".")), "#0.00")
                    End If
                End If

                ' A null G126 period from the left join becomes an empty string here, and Val of
                ' an empty credit gives 0.
                tabelaRow.PeriodoCreditoG126 = dr("PeriodoCreditoG126").ToString.Trim
                tabelaRow.CreditoApuradoG126 = Strings.Format(Val(dr("ValorICMSApropriarG126").ToString.Trim.Replace(",", ".")), "#0.00")

                tabela.Rows.Add(tabelaRow)

                inicio = False

            End While

            dr.Close()

            Dim ds As New DataSet
            ds.Tables.Add(tabela)

            Dim Relatorio As New rpt_CIAP_Creditos_Apropriar

            Relatorio.SetDataSource(ds)
            ' Embedded single quotes are doubled so that each text stays one quoted string literal
            ' in the report formula.
            Relatorio.DataDefinition.FormulaFields("Title").Text = "'" & Titulo.Replace("'", "''") & "'"
            Relatorio.DataDefinition.FormulaFields("CaixaEntrada").Text = "'" & CaixaEntradaNome.Replace("'", "''") & "'"
            Relatorio.DataDefinition.FormulaFields("Competencia").Text = "'" & Strings.Format(CDbl(Mes), "00") & "/" & Strings.Format(CDbl(Ano), "0000") & "'"

            ' With no G110 data for the period the table is empty, and the report shows the
            ' no-information message instead of rows.
            If ds.Tables(0).Rows.Count = 0 Then
                Relatorio.DataDefinition.FormulaFields("SubMensagem").Text = "'Não Houve Informação para Impressão'"
            End If

            Dim f As rptViewer = New MideFen.rptViewer
            f.rptDocument = Relatorio
            f.ShowDialog()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            ' Closing here also covers the case where the report viewer raised the error.
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try

    End Sub


End Class

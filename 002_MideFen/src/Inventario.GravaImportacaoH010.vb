' Writes inventory rows from a grid into the H010 table and reads them back for display, using the
' shared connection DB, command cmd and string SQL of the Inventario class. GravaImportacaoH010
' first replaces every H010 row for the current CaixaEntrada, year, month and MOT_INV. It then
' inserts one row per grid line with positive quantity and, in one mode, adds missing Produtos
' rows. Two UPDATE ... FROM passes then fill account, unit and ownership fields from a Produtos
' table. ConsultaInventarioH010 gathers the stored rows for a period into a temporary table,
' resolving item codes by product code, barcode or ProdutosCB, and binds them to a grid. Each
' Parametro call adds a positional ? parameter, so calls must follow placeholder order and
' cmd.Parameters must be cleared before each new statement.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.OleDb
Imports System.Math

Partial Public Class Inventario

    ''' <summary>
    ''' Adds Valor to the shared cmd as an unnamed parameter and returns the ? placeholder to splice
    ''' into SQL. OLE DB binds ? markers by position, so calls must happen in the same order the
    ''' markers appear in the final text. Every value is sent as a string.
    ''' </summary>
    Private Function Parametro(ByVal Valor As String) As String
        cmd.Parameters.AddWithValue("?", Valor)
        Return "?"
    End Function

    ''' <summary>
    ''' Returns True only when every statement, including both update passes, has run. Any exception
    ''' is shown in a message box and leaves the result False.
    ''' </summary>
    Function GravaImportacaoH010(ByRef DataGridView1 As DataGridView, ByRef ProgressBar1 As ToolStripProgressBar) As Boolean

        GravaImportacaoH010 = False

        Try

            ' An empty SPED connection string selects the centralizing database instead.
            ' ConsultaInventarioH010 repeats this choice, so both methods work on the same H010.
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If

            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim UsarSPEDFisica As Boolean

            ' This flag decides, in both update passes, whether products are matched by a fixed
            ' cnpjcpfMandatorio value or by CaixaEntrada.
            UsarSPEDFisica = Funcoes.UsarBaseFisicaSPED(PRD, INTE, TSPED, NomeDatabaseSPED)

            Dim cont As Integer
            Dim Ano, Mes, MOT_INV As String

            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = DataGridView1.Rows.Count
            ProgressBar1.Visible = True

            ' The period key comes from the first row. An empty grid makes Rows(0) throw, which
            ' the generic Catch reports, so nothing is deleted.
            Ano = DataGridView1.Rows(0).Cells("AnoPVA").Value.ToString.Trim
            Mes = DataGridView1.Rows(0).Cells("MesPVA").Value.ToString.Trim
            MOT_INV = DataGridView1.Rows(0).Cells("MOT_INV").Value.ToString.Trim

            ' Deleting the period before inserting makes a re-import replace rows rather than
            ' duplicate them.
            cmd.Parameters.Clear()
            SQL = "delete H010"
            SQL &= " where CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL &= " and Ano = " & Parametro(Ano)
            SQL &= " and Mes = " & Parametro(Mes)
            SQL &= " and MOT_INV = " & Parametro(MOT_INV)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            For cont = 0 To DataGridView1.Rows.Count - 1

                ' Ano and Mes are refreshed for each row, but MOT_INV always comes from row 0.
                ' After the loop these variables hold the last row's year and month, and the
                ' update passes filter on them.
                Ano = DataGridView1.Rows(cont).Cells("AnoPVA").Value.ToString.Trim
                Mes = DataGridView1.Rows(cont).Cells("MesPVA").Value.ToString.Trim
                MOT_INV = DataGridView1.Rows(0).Cells("MOT_INV").Value.ToString.Trim

                Dim Qtde, ValorInformado, ValorFormatado As String

                Qtde = DataGridView1.Rows(cont).Cells("Qtde").Value.ToString.Trim
                ' Val reads up to the first non-numeric character, so swapping the comma turns
                ' "1,5" into 1.5. Blank, zero, negative or non-numeric quantities are not above 0,
                ' so the row is skipped, though the progress bar still advances.
                If Val(Qtde.Replace(",", ".")) > 0 Then

                    ValorInformado = DataGridView1.Rows(cont).Cells("ValorInformado").Value.ToString.Trim
                    ' After the comma swap Val gives a number, e.g. "150,00" becomes 150. Format
                    ' with an empty pattern writes it back as a general-number string.
                    ValorFormatado = Format(Val(ValorInformado.Replace(",", ".")), "")

                    cmd.Parameters.Clear()

                    SQL = "insert	H010 ("
                    SQL &= "CaixaEntrada,"
                    SQL &= "Ano,"
                    SQL &= "Mes,"
                    SQL &= "MOT_INV,"
                    SQL &= "COD_ITEM,"
                    SQL &= "UNID,"
                    SQL &= "QTD,"
                    SQL &= "VL_UNIT,"
                    SQL &= "VL_ITEM,"
                    SQL &= "IND_PROP,"
                    SQL &= "COD_PART,"
                    SQL &= "TXT_COMPL,"
                    SQL &= "COD_CTA,"
                    SQL &= "VL_ITEM_IR"
                    SQL &= ") values ("

                    ' These five Parametro calls, plus up to two more below, fix the parameter
                    ' order. Values built by Funcoes are appended as SQL text rather than through
                    ' Parametro.
                    SQL &= Parametro(CaixaEntrada) & ","
                    SQL &= Parametro(DataGridView1.Rows(cont).Cells("AnoPVA").Value.ToString.Trim) & ","
                    SQL &= Parametro(DataGridView1.Rows(cont).Cells("MesPVA").Value.ToString.Trim) & ","
                    SQL &= Parametro(DataGridView1.Rows(cont).Cells("MOT_INV").Value.ToString.Trim) & ","
                    SQL &= Parametro(DataGridView1.Rows(cont).Cells("Produto").Value.ToString.Trim) & ","

                    ' When PRD is not "N", unit and ownership are stored empty here; the update
                    ' passes after the loop fill them from Produtos.
                    If PRD = "N" Then
                        SQL &= Parametro(DataGridView1.Rows(cont).Cells("UNID").Value.ToString.Trim) & ","
                    Else
                        SQL &= Funcoes.aspas("") & ","
                    End If

                    SQL &= Funcoes.SQLDecimal(Qtde) & ","
                    ' With Option Strict Off the string division converts both operands to Double,
                    ' so VL_UNIT is total value over quantity, e.g. 150 / 3 = 50.
                    SQL &= Funcoes.SQLDecimal(ValorFormatado / Qtde) & ","
                    SQL &= Funcoes.SQLDecimal(ValorInformado) & ","

                    If PRD = "N" Then
                        SQL &= Parametro(DataGridView1.Rows(cont).Cells("IND_PROP").Value.ToString.Trim) & ","
                    Else
                        SQL &= Funcoes.aspas("") & ","
                    End If

                    SQL &= Funcoes.aspas("") & ","
                    SQL &= Parametro(DataGridView1.Rows(cont).Cells("TXT_COMPL").Value.ToString.Trim) & ","
                    SQL &= Funcoes.aspas("") & ","

                    SQL &= Funcoes.SQLDecimal(DataGridView1.Rows(cont).Cells("ValorInformadoIR").Value.ToString.Trim)

                    SQL &= ")"

                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                    ' A product is created only when both PRD and TSPED are "N", and only if no
                    ' Produtos row with this code exists for CaixaEntrada. Repeated imports
                    ' therefore add no duplicate products.
                    If PRD = "N" And TSPED = "N" Then
                        cmd.Parameters.Clear()
                        SQL = "SELECT count(*) "
                        SQL &= " from  Produtos (nolock)"
                        SQL &= " where Produto = " & Parametro(DataGridView1.Rows(cont).Cells("Produto").Value.ToString.Trim)
                        SQL &= " and CaixaEntrada =  " & Parametro(CaixaEntrada)

                        Dim feito As Boolean = False

                        cmd.CommandText = SQL
                        ' count(*) always returns one row, so ExecuteScalar yields a number; a
                        ' value above 0 means the product already exists.
                        If Val(cmd.ExecuteScalar().ToString) > 0 Then feito = True

                        If feito = False Then
                            cmd.Parameters.Clear()
                            ' The new product carries the marker INCLUIDO_H010 in EAN, zero rates,
                            ' blank codes, Sinc 'S' and flagCombustivel 'N'. Its parameters bind
                            ' in the order CaixaEntrada, UNID, Produto, Descricao, COD_CTA.
                            SQL = "insert Produtos ("
                            SQL &= "CaixaEntrada,"
                            SQL &= "Unidade,"
                            SQL &= "Produto,"
                            SQL &= "EAN,"
                            SQL &= "Descricao,"
                            SQL &= "NCM,"
                            SQL &= "TipoItem,"
                            SQL &= "AliqICMS,"
                            SQL &= "AliqICMSReducao,"
                            SQL &= "AliqICMSFinal,"
                            SQL &= "IVAOpeInt,"
                            SQL &= "AliqIPI,"
                            SQL &= "CST,"
                            SQL &= "CSTSaida,"
                            SQL &= "AliqPIS,"
                            SQL &= "AliqCOFINS,"
                            SQL &= "AliqPISSaida,"
                            SQL &= "AliqCOFINSSaida,"
                            SQL &= "NatRec,"
                            SQL &= "Sinc,"
                            SQL &= "flagCombustivel,"
                            SQL &= "cProdANP,"
                            SQL &= "ContaContabil"
                            SQL &= ") values ("
                            SQL &= Parametro(CaixaEntrada) & ","
                            SQL &= Parametro(DataGridView1.Rows(cont).Cells("UNID").Value.ToString.Trim) & ","
                            SQL &= Parametro(DataGridView1.Rows(cont).Cells("Produto").Value.ToString.Trim) & ","
                            SQL &= Funcoes.aspas("INCLUIDO_H010") & ","
                            SQL &= Parametro(DataGridView1.Rows(cont).Cells("Descricao").Value.ToString.Trim) & ","
                            SQL &= "'',"
                            SQL &= "'',"
                            SQL &= "0,"
                            SQL &= "0,"
                            SQL &= "0,"
                            SQL &= "0,"
                            SQL &= "0,"
                            SQL &= "'',"
                            SQL &= "'',"
                            SQL &= "0,"
                            SQL &= "0,"
                            SQL &= "0,"
                            SQL &= "0,"
                            SQL &= "'',"
                            SQL &= "'S',"
                            SQL &= "'N',"
                            SQL &= "'',"
                            SQL &= Parametro(DataGridView1.Rows(cont).Cells("COD_CTA").Value.ToString.Trim)
                            SQL &= ")"

                            cmd.CommandText = SQL
                            cmd.ExecuteNonQuery()
                        End If

                    End If
                End If

                ' The bar counts every grid row, including skipped ones, so it ends at Maximum.
                ' DoEvents lets the form repaint during long imports.
                ProgressBar1.Value += 1
                Application.DoEvents()

            Next

            cmd.Parameters.Clear()
            ' isnull turns a NULL account into an empty string, so Length = 0 below means no
            ' inventory account is configured for this CaixaEntrada.
            SQL = "select " & "isnull(CContabilInventario,'') as CContabilInventario" & " From RFDCaixaEntrada "
            SQL += "where Identificacao = " & Parametro(CaixaEntrada)

            cmd.CommandText = SQL
            Dim CTACTBINVEN As String = cmd.ExecuteScalar()

            cmd.Parameters.Clear()
            ' First pass: for H010 rows whose COD_ITEM already equals a product code, copy the
            ' unit, and in some modes the account, ownership and participant, from that Produtos
            ' row. COD_ITEM = p.Produto leaves the code unchanged, because the join requires
            ' equality.
            SQL = "update H010 set "

            If PRD = "S" Or TSPED = "S" Then

                ' A configured inventory account is written to every matched row. Otherwise
                ' ContaContabilEntradas is used, and the existing COD_CTA is kept when that is
                ' empty: with ContaContabilEntradas NULL, isnull(len,0) is 0, so COD_CTA stays as
                ' inserted.
                If CTACTBINVEN.Length = 0 Then
                    SQL &= " COD_CTA	= CASE WHEN isnull(len(p.ContaContabilEntradas),0) = 0 Then H010.COD_CTA "
                    SQL &= "  ELSE  p.ContaContabilEntradas END,"
                Else
                    SQL &= " COD_CTA	= " & Parametro(CTACTBINVEN) & ","
                End If

            End If
            SQL &= "COD_ITEM	= p.Produto,"

            If PRD = "S" Then
                ' A blank or NULL IndicadorPropriedade becomes '0'.
                SQL &= "IND_PROP	= case when isnull(p.IndicadorPropriedade,'') = '' then '0' else p.IndicadorPropriedade end,"
                SQL &= "COD_PART	= p.CnpjCpfPropriedade,"
            End If

            SQL &= "UNID	    = p.UnidadeEstoque"

            If PRD = "S" Then
                ' With PRD "S", products come from the database named NomeDatabaseSPED. Doubling ]
                ' keeps the name inside its brackets, e.g. a]b becomes [a]]b].
                SQL &= " from [" & NomeDatabaseSPED.Replace("]", "]]") & "].dbo.Produtos p with (nolock)"
            Else
                SQL &= " from Produtos p with (nolock)"
            End If

            SQL &= " where H010.CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL &= " and H010.Ano = " & Parametro(Ano)
            SQL &= " and H010.Mes = " & Parametro(Mes)
            SQL &= " and H010.MOT_INV = " & Parametro(MOT_INV)

            If UsarSPEDFisica Then
                SQL &= " and p.cnpjcpfMandatorio = '99999999999999'"
            Else
                SQL &= " and H010.CaixaEntrada = p.CaixaEntrada"
            End If

            SQL &= " and p.Produto = H010.COD_ITEM"

            cmd.CommandText = SQL
            ' CommandTimeout 0 removes the time limit for these updates. The setting stays on the
            ' shared cmd until changed, as ConsultaInventarioH010 does with 300.
            cmd.CommandTimeout = 0
            cmd.ExecuteNonQuery()

            cmd.Parameters.Clear()
            ' Second pass: remaps H010 rows whose COD_ITEM is a barcode (p.CB with UsarSPEDFisica,
            ' p.EAN otherwise) to the product code. It touches only rows with a blank UNID and a
            ' code different from p.Produto, so rows matched in the first pass are left alone.
            ' With PRD "N", a grid row that supplied a unit is not remapped.
            SQL = "update H010 set "

            If PRD = "S" Then
                ' Unlike the first pass, an empty inventory account here copies
                ' ContaContabilEntradas directly, with no fallback, and TSPED is not consulted.
                If CTACTBINVEN.Length = 0 Then
                    SQL &= "COD_CTA	= p.ContaContabilEntradas,"
                Else
                    SQL &= "COD_CTA	= " & Parametro(CTACTBINVEN) & ","
                End If
            End If

            SQL &= "COD_ITEM	= p.Produto,"

            If PRD = "N" Then
                SQL &= "UNID		= p.Unidade"
            Else
                SQL &= "UNID		= p.UnidadeEstoque,"
                SQL &= "IND_PROP	= case when isnull(p.IndicadorPropriedade,'') = '' then '0' else p.IndicadorPropriedade end,"
                SQL &= "COD_PART	= p.CnpjCpfPropriedade"
            End If

            If PRD = "S" Then
                SQL &= " from [" & NomeDatabaseSPED.Replace("]", "]]") & "].dbo.Produtos p with (nolock)"
            Else
                SQL &= " from Produtos p with (nolock)"
            End If

            SQL &= " where H010.CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL &= " and H010.Ano = " & Parametro(Ano)
            SQL &= " and H010.Mes = " & Parametro(Mes)
            SQL &= " and H010.MOT_INV = " & Parametro(MOT_INV)

            If UsarSPEDFisica Then
                SQL &= " and p.cnpjcpfMandatorio = '99999999999999'"
                SQL &= " and p.CB = H010.COD_ITEM"
            Else
                SQL &= " and H010.CaixaEntrada = p.CaixaEntrada"
                SQL &= " and p.EAN = H010.COD_ITEM"
            End If

            SQL &= " and isnull(h010.UNID, '') = ''"
            SQL &= " and p.Produto <> H010.COD_ITEM"

            cmd.CommandText = SQL
            cmd.CommandTimeout = 0
            cmd.ExecuteNonQuery()

            GravaImportacaoH010 = True

        Catch ex1 As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Runs on success and failure alike: the connection closes, leftover parameters are
            ' dropped so the next statement starts with none, and the bar is hidden.
            If DB.State = ConnectionState.Open Then DB.Close()
            cmd.Parameters.Clear()
            ProgressBar1.Visible = False
        End Try

    End Function

    ''' <summary>
    ''' Fills the grid with the H010 rows of the given period joined to product descriptions; the
    ''' argument order is month before year. Failures are reported in a message box and leave the
    ''' grid without columns.
    ''' </summary>
    Sub ConsultaInventarioH010(ByRef DataGridView1 As DataGridView, ByVal Mes As String, ByVal Ano As String, ByVal MOT_INV As String, ByVal FiltroDesc As String)

        Try

            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Removing the columns lets the grid regenerate them from the result set when it is
            ' rebound.
            DataGridView1.Columns.Clear()

            cmd.Parameters.Clear()

            ' The whole batch, temporary table included, is sent as one command text, so #temp
            ' exists in the same session for the final SELECT. Its 12 ? markers bind as
            ' CaixaEntrada, Ano, Mes, MOT_INV, repeated three times.
            SQL = "CREATE TABLE #temp ( COD_ITEM		varchar(60)		NULL,"
            SQL &= "               Descricao		varchar(120)	NULL,"
            SQL &= "               UNID			char(6)			NULL,"
            SQL &= "               QTD			    decimal(12,3)	NULL,"
            SQL &= "               VL_UNIT		    decimal(12,6)	NULL,"
            SQL &= "               VL_ITEM		    decimal(12,2)	NULL,"
            SQL &= "               IND_PROP		char(1)			NULL,"
            SQL &= "               COD_PART		varchar(60)		NULL,"
            SQL &= "               TXT_COMPL		varchar(100)	NULL,"
            SQL &= "               COD_CTA		    varchar(60)		NULL,"
            SQL &= "               VL_ITEM_IR		decimal(12,2)	NULL) " & vbCrLf

            ' First insert: items whose COD_ITEM equals a product code.
            SQL &= "INSERT #temp (COD_ITEM,Descricao,UNID,QTD,VL_UNIT,VL_ITEM,IND_PROP,COD_PART,TXT_COMPL,COD_CTA,VL_ITEM_IR )"
            SQL &= "select H010.COD_ITEM,Descricao = rtrim(convert(varchar(120),p.Descricao)),UNID,QTD,VL_UNIT,VL_ITEM,IND_PROP,COD_PART,TXT_COMPL,COD_CTA,VL_ITEM_IR "
            SQL &= "from	H010  (nolock), Produtos p (nolock)"
            SQL &= "where (H010.COD_ITEM = p.Produto)"
            SQL &= "and H010.CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL &= "and H010.Ano = " & Parametro(Ano)
            SQL &= "and H010.Mes = " & Parametro(Mes)
            SQL &= "and H010.MOT_INV = " & Parametro(MOT_INV)
            SQL &= "order by H010.COD_ITEM " & vbCrLf

            ' Second insert: items stored under a barcode p.CB, skipping barcodes already placed
            ' in #temp.
            SQL &= "INSERT #temp (COD_ITEM,Descricao,UNID,QTD,VL_UNIT,VL_ITEM,IND_PROP,COD_PART,TXT_COMPL,COD_CTA,VL_ITEM_IR )"
            SQL &= "select H010.COD_ITEM,Descricao = rtrim(convert(varchar(120),p.Descricao)),UNID,QTD,VL_UNIT,VL_ITEM,IND_PROP,COD_PART,TXT_COMPL,COD_CTA,VL_ITEM_IR "
            SQL &= "from	H010  (nolock), Produtos p (nolock)"
            SQL &= "where (H010.COD_ITEM = p.CB)"
            SQL &= "and H010.CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL &= "and H010.Ano = " & Parametro(Ano)
            SQL &= "and H010.Mes = " & Parametro(Mes)
            SQL &= "and H010.MOT_INV = " & Parametro(MOT_INV)
            SQL &= "and not exists ( SELECT 1 FROM #temp WHERE #temp.COD_ITEM = p.CB)"
            SQL &= "order by H010.COD_ITEM " & vbCrLf

            ' Third insert: items reached through ProdutosCB by code or barcode, skipping any
            ' whose ProdutosCB code or barcode is already in #temp.
            SQL &= "INSERT #temp (COD_ITEM,Descricao,UNID,QTD,VL_UNIT,VL_ITEM,IND_PROP,COD_PART,TXT_COMPL,COD_CTA,VL_ITEM_IR )"
            SQL &= "select H010.COD_ITEM,Descricao = rtrim(convert(varchar(120),p.Descricao)),UNID,QTD,VL_UNIT,VL_ITEM,IND_PROP,COD_PART,TXT_COMPL,COD_CTA,VL_ITEM_IR "
            SQL &= "from	H010  (nolock), ProdutosCB c (nolock), Produtos p (nolock)"

            SQL &= "where(H010.COD_ITEM = c.Produto Or H010.COD_ITEM = c.CB)"
            SQL &= "and	( c.Produto = p.Produto OR c.CB = p.Produto OR c.CB = p.CB)"
            SQL &= "and H010.CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL &= "and H010.Ano = " & Parametro(Ano)
            SQL &= "and H010.Mes = " & Parametro(Mes)
            SQL &= "and H010.MOT_INV = " & Parametro(MOT_INV)
            SQL &= "and not exists ( SELECT 1 FROM #temp WHERE #temp.COD_ITEM = c.Produto OR #temp.COD_ITEM = c.CB)"
            SQL &= "order by H010.COD_ITEM " & vbCrLf

            ' Rows come out sorted by description, not by item code.
            SQL &= "SELECT * FROM #temp ORDER BY Descricao"

            ' 300 seconds, replacing the 0 that GravaImportacaoH010 leaves on the shared cmd.
            cmd.CommandTimeout = 300
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd

            ' Fill runs the batch and loads the final SELECT into the "Tabela" table of the shared
            ' DataSet, which the grid then binds to through DataMember.
            dtAdapter.Fill(DataSet, "Tabela")

            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"

        Catch ex1 As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
            cmd.Parameters.Clear()
        End Try

    End Sub

End Class

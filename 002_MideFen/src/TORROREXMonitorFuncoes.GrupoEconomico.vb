' Groups helper routines of the monitor class that query entry-box, centralizer and ticket tables
' over OLE DB, turn grid rows into Crystal Reports, and handle small printer and date chores. Each
' database routine opens its own connection, binds values through positional question-mark
' parameters added in the same order the placeholders appear in the SQL text, and closes the
' connection in a Finally block. The two report routines copy a DataGridView row by row into a
' typed report DataTable, wrap it in a DataSet, set the title, entry box and period formula
' fields, and show the report modally in the viewer form. Error handling differs by routine: some
' show a message box and return a default value, while others rethrow a new Exception that carries
' only the message.
Imports System
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports System.Web.Services
Imports System.XML
Imports System.Security.Cryptography
Imports MideFen.Relatorio
Imports System.IO.Packaging
Imports System.Xml.XPath
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Reads the ProdutoInsumoConsumoCreditoICMS column of one entry-box row and returns True only
    ''' when its trimmed value is exactly "S". Any other value, a missing row or any error returns
    ''' False. Errors are shown in a message box, not thrown, so after a failure the caller simply
    ''' receives False.
    ''' </summary>
    Public Function VerificaProdutoInsumoConsumoCreditoICMS(ByVal ConnectionStringSPED As String, ByVal CaixaEntrada As String) As Boolean
        '-------------------------------------------------------------------------------------------------------
        Dim AchouProdutoInsumoConsumoCreditoICMS As Boolean = False
        Dim conn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim SQL As String
        '-------------------------------------------------------------------------------------------------------
        conn.ConnectionString = ConnectionStringSPED
        cmd.Connection = conn
        Try
            If conn.State = ConnectionState.Closed Then conn.Open()
            '-----------------------------------------------------------------------------------------    
            SQL = "SELECT  ProdutoInsumoConsumoCreditoICMS "
            SQL = SQL + " FROM TORROREXCaixaEntrada WITH (NOLOCK)"
            SQL = SQL + " WHERE Identificacao = ?"
            ' OLE DB binds parameters by position, not by name, so "?" is only a label. Nothing is
            ' replaced by an empty string so the parameter always carries a value.
            cmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
            cmd.CommandText = SQL
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader()
            ' Only the first row is read; if several rows share the same Identificacao, the rest
            ' are ignored.
            If dr.Read Then
                ' Trim removes padding that a fixed-width char column may add, so "S " still
                ' counts as set.
                If dr("ProdutoInsumoConsumoCreditoICMS").ToString.Trim = "S" Then
                    AchouProdutoInsumoConsumoCreditoICMS = True
                Else
                    AchouProdutoInsumoConsumoCreditoICMS = False
                End If
            End If
            ' The reader is closed before the Finally closes the connection. If an exception is
            ' raised after ExecuteReader, closing the connection also ends the reader.
            dr.Close()
            '-----------------------------------------------------------------------------------------
        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Runs on both success and failure. A connection whose Open failed is not in the Open
            ' state and is left alone.
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
        Return AchouProdutoInsumoConsumoCreditoICMS
        '------------------------------------------------------------------------------------------------------------- 
    End Function

    ''' <summary>
    ''' Builds the refusal-events report from every row of Dtg and shows it in a modal viewer. The
    ''' grid must contain all the named columns. DT_DOC and DT_DOC_REF must parse as dates and
    ''' VL_DOC as a decimal, or the Catch shows the message and no report opens. Dtg is passed ByRef
    ''' but is only read.
    ''' </summary>
    Public Sub RelNFEEventoRecusa(ByVal CaixaEntrada As String, ByVal CaixaEntradaNome As String, ByVal Mes As String, ByVal Ano As String, ByRef Dtg As DataGridView)

        '------------------------------------------------------------------------------------------------------------------
        Dim wTitle As String = "12 - Relatório Eventos de Recusa"
        Dim Sub_Utilizado As Boolean = False
        Dim Desativar_Utilizado As Boolean = False
        '------------------------------------------------------------------------------------------------------------------
        Try
            '-----------------------------------------
            Dim Tabela As New Relatorio.NFEventosRecusaDataTable
            Dim dadosTabela As Relatorio.NFEventosRecusaRow
            Dim NomeTabela As String = ""
            '-----------------------------------------
            NomeTabela = "NFEventosRecusa"
            '-----------------------------------------
            Tabela.Namespace = NomeTabela
            '------------------------------------------------------------------------
            For i = 0 To Dtg.Rows.Count - 1
                '----------------------------------------
                dadosTabela = Tabela.NewRow
                '---------------------------------------------------------------------------------------------------
                With dadosTabela
                    ' A DBNull cell becomes an empty string through ToString. For the date and
                    ' decimal columns, that empty text then fails in CDate or CDec and ends the
                    ' whole report in the Catch.
                    .NUM_DOC = Dtg.Rows(i).Cells("NUM_DOC").Value.ToString.Trim
                    ' CDate parses with the current culture, and the result is rewritten as
                    ' day/month/year text, so any time part in the cell is dropped.
                    .DT_DOC = Format(CDate(Dtg.Rows(i).Cells("DT_DOC").Value.ToString), "dd/MM/yyyy")
                    .CHV_NFE = Dtg.Rows(i).Cells("CHV_NFE").Value.ToString.Trim.ToUpper
                    ' VL_DOC is converted to Decimal using the current culture's separators, while
                    ' VL_DOC_REF below is kept as trimmed text.
                    .VL_DOC = CDec(Dtg.Rows(i).Cells("VL_DOC").Value.ToString.Trim.ToUpper)
                    .NUM_DOC_REF = Dtg.Rows(i).Cells("NUM_DOC_REF").Value.ToString.Trim
                    .CHV_NFE_REF = Dtg.Rows(i).Cells("CHV_NFE_REF").Value.ToString.Trim
                    .VL_DOC_REF = Dtg.Rows(i).Cells("VL_DOC_REF").Value.ToString.Trim
                    .DT_DOC_REF = Format(CDate(Dtg.Rows(i).Cells("DT_DOC_REF").Value.ToString), "dd/MM/yyyy")
                    .EVENTO_REF = Dtg.Rows(i).Cells("EVENTO_REF").Value.ToString.Trim
                    .CFOP = Dtg.Rows(i).Cells("CFOP").Value.ToString.Trim
                    .RazaoSocial_REF = Dtg.Rows(i).Cells("RazaoSOcial_REF").Value.ToString.Trim
                    .CFOP_REF = Dtg.Rows(i).Cells("CFOP_REF").Value.ToString.Trim
                    ' DT_APURACAO is copied as plain text, with no date parsing or reformatting.
                    .DT_APURACAO = Dtg.Rows(i).Cells("DT_APURACAO").Value.ToString.Trim
                End With
                '---------------------------------------------------------------------------------------------------
                Tabela.Rows.Add(dadosTabela)
                '---------------------------------------------------------------------------------------------------
            Next
            '------------------------------------------------
            Dim Ds As New DataSet
            '------------------------------------------------
            Ds.Tables.Add(Tabela)
            '------------------------------------------------
            Dim Rp As New rpt_NFEEventos_Recusa
            '------------------------------------------------------------------------------------------------------------------ 
            Rp.SetDataSource(Ds)
            ' Crystal formula text must be a string literal, so each value is wrapped in single
            ' quotes, and a single quote inside a value is doubled.
            Rp.DataDefinition.FormulaFields.Item("Title").Text = "'" & wTitle.Replace("'", "''") & "'"
            ' Prints the name followed by the identifier in parentheses. For example, name Matriz
            ' and identifier 01 print as "Matriz (01) ", including the space before the closing
            ' quote.
            Rp.DataDefinition.FormulaFields.Item("CaixaEntrada").Text = "'" & CaixaEntradaNome.Replace("'", "''") & " (" & CaixaEntrada & ") '"
            ' Prints as "<Mes> a <Ano>"; both values are inserted exactly as received.
            Rp.DataDefinition.FormulaFields.Item("Competencia").Text = "'" & Mes & " a " & Ano & "'"
            ' An empty grid still produces a report and shows it; only in that case is SubMensagem
            ' set to the no-information text.
            If Ds.Tables(0).Rows.Count = 0 Then
                Rp.DataDefinition.FormulaFields.Item("SubMensagem").Text = "'Não Houve Informação para Impressão'"
            End If
            '-----------------------------------------------------------------
            Dim f As New rptViewer
            '------------------------------------------------            
            f.rptDocument = Rp
            ' ShowDialog blocks until the viewer closes, so the method returns only after the user
            ' dismisses the report.
            f.ShowDialog()
            '------------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            '----------------------------------------------------------------------------------------------------------
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            '----------------------------------------------------------------------------------------------------------
        End Try
        '----------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Appends to DataTable one row per active entry box of the given economic group whose
    ''' centralizer is also active, with database, server, base type and sync details. When
    ''' GrupoEconomico is blank, the query is narrowed to the single entry box CaixaEntrada, whose
    ''' own group must then also be empty or null. Rows are added to whatever DataTable already
    ''' holds. Errors are rethrown as new Exceptions carrying only the message.
    ''' </summary>
    Public Sub PopulaTabelaBasesGrupoEconomico(ByVal MySettingsConnectionStringMYGASGER As String, _
                                               ByVal CaixaEntrada As String, _
                                               ByVal GrupoEconomico As String, _
                                               ByRef DataTable As DataTable)
        '----------------------------------------------------------------------------------------------------------
        Dim conn As New OleDb.OleDbConnection()
        Dim da As New OleDb.OleDbDataAdapter()
        Dim cmd As New OleDb.OleDbCommand()
        Dim ws_sql As String = ""
        '----------------------------------------------------------------------------------------------------------
        Try
            '-------------------------------------------------------------------------------
            conn.ConnectionString = MySettingsConnectionStringMYGASGER
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            '-------------------------------------------------------------------------------
            ws_sql = "select "
            ws_sql += "e.Identificacao,"
            ws_sql += "e.NomeDatabaseSPED,"
            ws_sql += "e.IPservidorSPED,"
            ' Because the query groups by identity, database and server, every other column must
            ' be aggregated; max supplies one value per group.
            ws_sql += "Nome = max(e.Nome),"
            ' A null last-sync value is replaced by a fixed early datetime before max, so this
            ' column never comes back null.
            ws_sql += "UltimaSincProdutos = max(isnull(e.UltimaSincProdutos,convert(datetime,'1900-01-01'))),"
            ws_sql += "TipoBase = max(c.TipoBase),"
            ws_sql += "ServidorLocalRemoto = max(c.ServidorLocalRemoto) ,"
            ws_sql += "PortaIP = max(c.PortaIP),"
            ' Agora carries the database server's current time, not the client's.
            ws_sql += "Agora = Getdate()"
            ' The comma join plus the Centralizador condition below acts as an inner join, so
            ' entry boxes without a matching centralizer are dropped.
            ws_sql += " from TORROREXCaixaEntrada e with (nolock) , TORROREXCentralizador c WITH (nolock) "
            ws_sql += " where e.Centralizador = c.Identificacao"
            ws_sql += " and isnull(e.GrupoEconomico,'') = ?"
            ' This parameter is added right after its placeholder and before the optional
            ' CaixaEntrada one, keeping the positional binding in step with the SQL text.
            cmd.Parameters.AddWithValue("?", If(GrupoEconomico, ""))
            ws_sql += " and e.Status = 'A'"
            ws_sql += " and c.Status = 'A'"
            ' Nothing counts as blank here, matching the empty string bound above, so the
            ' single-box filter applies exactly when the group parameter is empty or whitespace.
            If If(GrupoEconomico, "").Trim.Length = 0 Then
                ws_sql += " and e.Identificacao = ?"
                cmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
            End If
            ws_sql += " group by  e.Identificacao,e.NomeDatabaseSPED, e.IPservidorSPED"
            ws_sql += " order by Nome"
            '---------------------------------------------------------------------------------------------------            
            cmd.CommandText = ws_sql
            cmd.Connection = conn
            da.SelectCommand = cmd
            ' The connection is already open, so Fill leaves it open. It is closed right after,
            ' and the Finally check covers the error path.
            da.Fill(DataTable)
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            '-------------------------------------------------------------------------------
        Catch eSql As OleDb.OleDbException
            ' Only the message text survives; the original exception is not attached as an inner
            ' exception.
            Throw New Exception("Aviso do Banco de Dados: " & eSql.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        '-------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Writes CodigoAbducao onto the TORROREXTurboSpedTicket row for Ticket. The affected-row count
    ''' is not checked, so an unknown Ticket updates nothing and raises no error.
    ''' </summary>
    Public Sub Abducao(ByVal ConnectionStringMYGASGER As String, ByVal Ticket As String, ByVal CodigoAbducao As String)
        Dim conn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim wsSQL As String = ""
        '----------------------------------------------------------------------------------------------- 
        conn.ConnectionString = ConnectionStringMYGASGER
        Try
            If conn.State = ConnectionState.Closed Then conn.Open()
            cmd.Connection = conn
            wsSQL = "update TORROREXTurboSpedTicket with (rowlock)"
            wsSQL += " set CodigoAbducao = ?"
            ' Parameters go in the order SET value, then WHERE value, matching the two
            ' placeholders.
            cmd.Parameters.AddWithValue("?", If(CodigoAbducao, ""))
            ' The tab characters around Ticket are ordinary whitespace to SQL and do not change
            ' the condition.
            wsSQL += " where" & vbTab & "Ticket" & vbTab & "= ?"
            cmd.Parameters.AddWithValue("?", If(Ticket, ""))
            cmd.CommandText = wsSQL
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' The new message carries the CodigoAbducao value and the provider message; the
            ' original exception is not attached.
            Throw New Exception("ERRO Atualizando CodigoAbducao = " & CodigoAbducao & " - " & ex.Message)
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
        '-----------------------------------------------------------------------------------------------  
    End Sub

    ''' <summary>
    ''' Builds the referenced NF-e key-divergence report from every row of dgv and shows it modally.
    ''' Unlike the refusal report, failures are rethrown with only the message, so the caller must
    ''' handle them.
    ''' </summary>
    Public Sub RelatorioNFEReferenciadaDivergenciaChave(ByVal dgv As DataGridView,
                                                        ByVal txtDe As String,
                                                        ByVal txtAte As String,
                                                        ByVal CaixaEntrada As String,
                                                        ByVal NomeCaixaEntrada As String,
                                                        ByVal Title As String)

        '------------------------------------------------------------------------------------------------------------------
        Try
            '-----------------------------------------
            Dim Tabela As New Relatorio.NFEReferenciada3DataTable
            Dim dadosTabela As Relatorio.NFEReferenciada3Row
            Dim NomeTabela As String = ""
            '-----------------------------------------
            NomeTabela = "NFEReferenciada"
            '-----------------------------------------
            Tabela.Namespace = NomeTabela
            '------------------------------------------------------------------------
            For i = 0 To dgv.Rows.Count - 1

                '----------------------------------------
                dadosTabela = Tabela.NewRow
                '---------------------------------------------------------------------------------------------------
                With dadosTabela
                    .Numero = dgv.Rows(i).Cells("Numero").Value.ToString()
                    .Serie = dgv.Rows(i).Cells("Serie").Value.ToString()
                    ' An empty or unparsable emission date is skipped, leaving the field unset,
                    ' instead of aborting the whole report as a bad date does in the refusal
                    ' report.
                    If IsDate(dgv.Rows(i).Cells("DataEmissao").Value.ToString) Then
                        .DataEmissao = Format(CDate(dgv.Rows(i).Cells("DataEmissao").Value.ToString), "dd/MM/yyyy")
                    End If
                    .CFOP = dgv.Rows(i).Cells("CFOP").Value.ToString()
                    .RazaoSocial = dgv.Rows(i).Cells("RazaoSocial").Value.ToString()
                    .NumeroRef = dgv.Rows(i).Cells("NumeroRef").Value.ToString()
                    .SerieRef = dgv.Rows(i).Cells("SerieRef").Value.ToString()
                    If IsDate(dgv.Rows(i).Cells("DataEmissaoRef").Value.ToString) Then
                        .DataEmissaoRef = Format(CDate(dgv.Rows(i).Cells("DataEmissaoRef").Value.ToString), "dd/MM/yyyy")
                    End If
                    .CFOPRef = dgv.Rows(i).Cells("CFOPRef").Value.ToString()
                    .RazaoSocialRef = dgv.Rows(i).Cells("RazaoSocialRef").Value.ToString()
                    .NumeroRef = dgv.Rows(i).Cells("NumeroRef").Value.ToString()
                    .ChaveAcessoNFE = dgv.Rows(i).Cells("ChaveAcessoNFE").Value.ToString()
                    .ChaveAcessoNFERef = dgv.Rows(i).Cells("ChaveAcessoNFERef").Value.ToString()
                    .CNPJCPFEmitente = dgv.Rows(i).Cells("CNPJCPFEmitente").Value.ToString()
                    .CNPJCPFEmitenteRef = dgv.Rows(i).Cells("CNPJCPFEmitenteRef").Value.ToString()
                End With
                '---------------------------------------------------------------------------------------------------
                Tabela.Rows.Add(dadosTabela)
                '---------------------------------------------------------------------------------------------------
            Next
            '------------------------------------------------
            Dim Ds As New DataSet
            '------------------------------------------------
            Ds.Tables.Add(Tabela)
            '------------------------------------------------
            Dim Rp As New rpt_NFEReferenciada3
            '------------------------------------------------------------------------------------------------------------------ 
            Rp.SetDataSource(Ds)
            ' Title goes through aspas, while the other two formulas are quoted inline below.
            Rp.DataDefinition.FormulaFields.Item("Title").Text = aspas(Title)

            ' Here the identifier comes first and the name goes in parentheses, the reverse of the
            ' refusal report. Only the name has its single quotes doubled.
            Rp.DataDefinition.FormulaFields.Item("CaixaEntrada").Text = "'" & CaixaEntrada & " (" & NomeCaixaEntrada.Replace("'", "''") & ") '"
            ' The period prints as "<txtDe> até <txtAte>"; neither value is parsed as a date.
            Rp.DataDefinition.FormulaFields.Item("Competencia").Text = "'" & txtDe & " até " & txtAte & "'"

            '-----------------------------------------------------------------
            Dim f As New rptViewer
            '------------------------------------------------            
            f.rptDocument = Rp
            ' Blocks until the viewer is closed.
            f.ShowDialog()
            '------------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            '----------------------------------------------------------------------------------------------------------
            Throw New Exception(ex.Message)
            '----------------------------------------------------------------------------------------------------------
        End Try
        '----------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Shows the Windows print dialog. Only when the user confirms with OK are the chosen printer
    ''' settings copied into PrintDocument1; Cancel leaves it unchanged.
    ''' </summary>
    Public Sub SelecionarImpressoraWindows(ByRef PrintDocument1 As System.Drawing.Printing.PrintDocument)
        '---------------------------------------------------------------------------------------------------------------------------------------        
        Dim p As New PrintDialog()

        ' Enables the page-range choice in the dialog; the selected range travels inside the
        ' copied PrinterSettings.
        p.AllowSomePages = True

        If (p.ShowDialog() = DialogResult.OK) Then
            PrintDocument1.PrinterSettings = p.PrinterSettings
        End If
        '---------------------------------------------------------------------------------------------------------------------------------------        
    End Sub

    ''' <summary>
    ''' Returns the last day of the month by taking day 1, adding one month and stepping back one
    ''' day. For example, month 2 of a leap year gives day 1 of month 3 minus one day, which is day
    ''' 29 of month 2. Ano and Mes are converted implicitly to numbers, so non-numeric text throws.
    ''' DateSerial rolls an out-of-range month into the next year, so Mes 13 is read as month 1 of
    ''' the following year.
    ''' </summary>
    Public Function Func_Ultimo_Dia_Mes(ByVal Ano As String, ByVal Mes As String) As Date
        '----------------------------------------------------------------------------------------------
        Dim d_data As Date
        '----------------------------------------------------------------------------------------------
        d_data = CDate(DateAdd("m", 1, DateSerial(Ano, Mes, 1)))
        ' Subtracting a day from the first of the next month handles 28-, 29-, 30- and 31-day
        ' months with no table of month lengths.
        d_data = CDate(DateAdd("d", -1, d_data))
        '----------------------------------------------------------------------------------------------
        Return d_data
        '----------------------------------------------------------------------------------------------

    End Function

    ''' <summary>
    ''' Appends identity and name for every entry box in the given economic group, read through the
    ''' centralizer connection. No status filter is applied, so inactive boxes are included, and a
    ''' blank group matches every box whose group is empty or null. Errors are rethrown with only
    ''' the message.
    ''' </summary>
    Public Sub PopulaTabelaBasesGrupoEconomicoREINF(ByVal MySettingsConnectionStringCentralizador As String, _
                                               ByVal CaixaEntrada As String, _
                                               ByVal GrupoEconomico As String, _
                                               ByRef DataTable As DataTable)
        '----------------------------------------------------------------------------------------------------------
        Dim conn As New OleDb.OleDbConnection()
        Dim da As New OleDb.OleDbDataAdapter()
        Dim cmd As New OleDb.OleDbCommand()
        Dim ws_sql As String = ""
        '----------------------------------------------------------------------------------------------------------
        Try
            '-------------------------------------------------------------------------------
            conn.ConnectionString = MySettingsConnectionStringCentralizador
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            '-------------------------------------------------------------------------------
            ws_sql = "select "
            ws_sql += "e.Identificacao,"
            ws_sql += "Nome = max(e.Nome)"
            ws_sql += " from TORROREXCaixaEntrada e with (nolock)"
            ws_sql += " where isnull(e.GrupoEconomico,'') = ?"
            cmd.Parameters.AddWithValue("?", If(GrupoEconomico, ""))
            ws_sql += " group by  e.Identificacao"
            ws_sql += " order by Nome"
            '---------------------------------------------------------------------------------------------------            
            cmd.CommandText = ws_sql
            cmd.Connection = conn
            da.SelectCommand = cmd
            ' Fill adds rows to any already present in DataTable; the table is not cleared first.
            da.Fill(DataTable)
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            '-------------------------------------------------------------------------------
        Catch eSql As OleDb.OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & eSql.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        '-------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Lists items from buffer_c100 for the given box and period that carry one of four listed CFOP
    ''' values and status C and have no matching G130 record, and returns them as a formatted
    ''' non-conformity block. The result is an empty string when no items are found, or after an
    ''' error has been shown in a message box.
    ''' </summary>
    Public Function TrazInfoDocumentosForaCIAP(ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String, ByVal TSPED As String, ByVal ConnectionStringDB As String) As String
        '----------------------------------------------------------------------------------
        Dim AcertosCIAP As String = ""
        Dim MensagemCiap As String = ""
        Dim ConnNFSaida As New OleDb.OleDbConnection
        Dim cmdNFSaida As New OleDb.OleDbCommand
        Dim sSQLNFSaida As String = ""
        Dim DrNFSaida As OleDb.OleDbDataReader = Nothing
        '----------------------------------------------------------------------------------
        ConnNFSaida.ConnectionString = ConnectionStringDB
        cmdNFSaida.Connection = ConnNFSaida
        Try
            '---------------------------------------------------------------------------------------------------------------
            If ConnNFSaida.State = ConnectionState.Closed Then ConnNFSaida.Open()
            '---------------------------------------------------------------------------------------------------------------
            cmdNFSaida.CommandTimeout = 0
            ' The whole batch runs as one command. SELECT INTO creates #buffer_c100, the UPDATE
            ' fills in descriptions, and the final SELECT supplies the rows read below. The
            ' temporary table belongs to this connection's session.
            sSQLNFSaida = " Select DT_DOC," & vbCr
            sSQLNFSaida += " " & vbTab & "NUM_DOC," & vbCr
            sSQLNFSaida += " " & vbTab & "SER = SER," & vbCr
            sSQLNFSaida += " " & vbTab & "NUM_ITEM = C170_NUM_ITEM," & vbCr
            sSQLNFSaida += " " & vbTab & "CodigoProduto = C170_COD_ITEM," & vbCr
            ' Descricao starts as a blank 120-character column so the temporary table has room for
            ' the product description copied in later.
            sSQLNFSaida += " " & vbTab & "Descricao = Convert(Char(120),''), " & vbCr
            sSQLNFSaida += " " & vbTab & "CHV_NFE" & vbCr
            sSQLNFSaida += " into #buffer_c100"
            sSQLNFSaida += " from buffer_c100 b (NOLOCK)" & vbCr
            sSQLNFSaida += " where CaixaEntrada = ?" & vbCr
            ' CaixaEntrada, Ano and Mes are added in the same order as their three placeholders.
            cmdNFSaida.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
            sSQLNFSaida += " and Ano = ?" & vbCr
            cmdNFSaida.Parameters.AddWithValue("?", If(Ano, ""))
            sSQLNFSaida += " and Mes = ?" & vbCr
            cmdNFSaida.Parameters.AddWithValue("?", If(Mes, ""))
            sSQLNFSaida += " and C170_CFOP In ('1551','2551','1406','2406') " & vbCr
            sSQLNFSaida += " and Status ='C'" & vbCr
            ' NOT EXISTS keeps only items with no G130 row for the same box and period that
            ' matches on emitter indicator, participant, model, series, number, access key, item
            ' number and item code.
            sSQLNFSaida += " and not exists (select 1 from G130 g (NOLOCK) where g.Ano = b.Ano" & vbCr
            sSQLNFSaida += " and g.Mes" & vbTab & vbTab & "   = b.Mes" & vbCr
            sSQLNFSaida += " and g.CaixaEntrada= b.CaixaEntrada" & vbCr
            sSQLNFSaida += " and g.IND_EMIT" & vbTab & "   = b.IND_EMIT" & vbCr
            sSQLNFSaida += " and g.COD_PART" & vbTab & "   = b.COD_PART" & vbCr
            sSQLNFSaida += " and g.COD_MOD" & vbTab & "   = b.COD_MOD" & vbCr
            sSQLNFSaida += " and g.SERIE" & vbTab & "   = b.SER" & vbCr
            sSQLNFSaida += " and g.NUM_DOC" & vbTab & "   = b.NUM_DOC" & vbCr
            sSQLNFSaida += " and g.CHV_NFE_CTE = b.CHV_NFE" & vbCr
            sSQLNFSaida += " and g.NUM_ITEM" & vbTab & "   = b.C170_NUM_ITEM" & vbCr
            sSQLNFSaida += " and g.COD_ITEM" & vbTab & "   = b.C170_COD_ITEM )" & vbCr
            sSQLNFSaida += " Update #buffer_c100" & vbCr
            sSQLNFSaida += " set Descricao = p.Descricao" & vbCr
            ' These pieces lack vbCr, but their leading spaces still keep the SQL tokens
            ' separated.
            sSQLNFSaida += " from Produtos p (NOLOCK)"
            ' Items whose product code is not found in Produtos keep the blank description, which
            ' Trim later turns into empty text.
            sSQLNFSaida += " where p.Produto = #buffer_c100.CodigoProduto"
            sSQLNFSaida += " select * from #buffer_c100" & vbCr
            cmdNFSaida.CommandText = sSQLNFSaida
            DrNFSaida = cmdNFSaida.ExecuteReader()
            Do While DrNFSaida.Read
                ' Each item becomes one line, for example "Serie: 1 / Numero: 123 / Item: P1 -
                ' Desc / Chave: <key>".
                AcertosCIAP += "Serie: " & DrNFSaida("SER").ToString.Trim & " / "
                AcertosCIAP += "Numero: " & DrNFSaida("NUM_DOC").ToString.Trim & " / "
                AcertosCIAP += "Item: " & DrNFSaida("CodigoProduto").ToString.Trim & " - " & DrNFSaida("Descricao").ToString.Trim & " / "
                AcertosCIAP += "Chave: " & DrNFSaida("CHV_NFE").ToString.Trim & vbNewLine
            Loop
            DrNFSaida.Close()
            ' The header and footer are added only when at least one item was found, so a clean
            ' period returns an empty string.
            If AcertosCIAP.Trim.Length <> 0 Then
                MensagemCiap = "====================================================================================================================" & vbNewLine
                MensagemCiap += "NÃO CONFORMIDADE DO CIAP PARA O PROCESSAMENTO " & vbNewLine
                MensagemCiap += "====================================================================================================================" & vbNewLine
                MensagemCiap += vbNewLine
                MensagemCiap += "Documentos não enviados para o CIAP" & vbNewLine
                MensagemCiap += "--------------------------------------------------------------------------------------------------------------------" & vbNewLine
                MensagemCiap += AcertosCIAP
                MensagemCiap += vbNewLine
                MensagemCiap += vbNewLine
            End If
            '---------------------------------------------------------------------------------------------------------------
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Closing the connection also ends the session that owns #buffer_c100.
            If ConnNFSaida.State = ConnectionState.Open Then ConnNFSaida.Close()
        End Try
        '---------------------------------------------------------------------------------------------------------------

        Return MensagemCiap
    End Function

    ''' <summary>
    ''' Makes the shadow monitor menu item and its separator visible only when IDCentralizador
    ''' equals the fixed identifier. Otherwise their visibility is left as it was. Either control
    ''' may be Nothing and is then skipped.
    ''' </summary>
    Public Sub TelnevexAjustaEnderecosRede(ByRef btnMonitorShadow As ToolStripMenuItem, ByRef sepMonitorShadow As ToolStripSeparator, ByRef IDCentralizador As String, ByRef PerfilUsuario As String, ByRef LogadoAmbienteHomologacao As String, ByRef ServidorLocalRemoto As String, ByRef ConnectionStringDB As String)
        If IDCentralizador = "60409075012673" Then
            If Not btnMonitorShadow Is Nothing Then btnMonitorShadow.Visible = True
            If Not sepMonitorShadow Is Nothing Then sepMonitorShadow.Visible = True
        End If
    End Sub

End Class

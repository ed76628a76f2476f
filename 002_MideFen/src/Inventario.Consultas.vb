' Reads and adjusts inventory data for the current CaixaEntrada through a connection, command,
' adapter and SQL string that the class's methods share. Each public method uses
' ConnectionStringSPED when it is not empty and otherwise ConnectionStringCENTRALIZADOR, opens DB
' if it is closed, builds its SQL text, runs it, and closes DB in Finally. Query results go either
' into a DataSet the caller passes or into the class's DataSet, which the grid methods bind to a
' DataGridView under the table name Tabela. Errors are shown in a message box and not raised
' again, so callers see only what was filled or the Boolean result.
Imports System.Data.OleDb
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Partial Public Class Inventario
    ''' <summary>
    ''' Loads the tax setup for one product, state (UF) and activity indicator into the caller's
    ''' dataset. It also returns the PermiteCalculoInventario flag, so callers get the flag and the
    ''' rates from one query.
    ''' </summary>
    Public Sub ConsultaImpostos(ByRef dataset As DataSet, ByVal COD_ITEM As String, ByVal UF As String, ByVal IndAtiv As String)
        Try
            'Define qual é a string de conexão que sera usada
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If
            'Abre a conexão com o banco de dados
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' Top 1 works with the order by at the end: when several SEFAZ and federal validity
            ' periods include today, the row whose periods end latest is the one returned.
            SQL = "select top 1 "
            SQL = SQL + "c.IndAtiv, "
            SQL = SQL + "c.RegimeTributario, "
            SQL = SQL + "isnull(c.PermiteCalculoInventario,'N') as PermiteCalculoInventario, "
            SQL = SQL + "f.CSTPIS, "
            SQL = SQL + "f.CSTCofins, "
            SQL = SQL + "LRealPISAliq = isnull(f.LRealPISAliq,0), "
            SQL = SQL + "LPresPISAliq = isnull(f.LPresPISAliq,0),"
            SQL = SQL + "LRealCOFINSAliq = isnull(f.LRealCOFINSAliq,0), "
            SQL = SQL + "LPresCOFINSAliq = isnull(f.LPresCOFINSAliq,0), "
            SQL = SQL + "p.Produto, "
            SQL = SQL + "s.CSTInd, "
            SQL = SQL + "ICMSAliqOpeInt = isnull(s.ICMSAliqOpeInt,0), "
            SQL = SQL + "ICMSAliqOpeIntFCP = isnull(s.ICMSAliqOpeIntFCP,0), "
            SQL = SQL + "ICMSReducOpeInt = isnull(s.ICMSReducOpeInt,0), "
            SQL = SQL + "ICMSAliqFinalOpeInt = isnull(s.ICMSAliqFinalOpeInt,0), "
            ' When CSTAtc is null, the plain CST value is returned under the CSTAtc name, while
            ' the null rate and reduction columns come back as 0.
            SQL = SQL + "CSTAtc = isnull(s.CSTAtc,s.CST), "
            SQL = SQL + "ICMSAliqOpeIntAtc = isnull(s.ICMSAliqOpeIntAtc,0), "
            SQL = SQL + "ICMSReducOpeIntAtc = isnull(s.ICMSReducOpeIntAtc,0), "
            SQL = SQL + "ICMSAliqFinalOpeIntAtc = isnull(s.ICMSAliqFinalOpeIntAtc,0), "
            SQL = SQL + "s.CSTVar, "
            SQL = SQL + "ICMSAliqOpeIntVar = isnull(s.ICMSAliqOpeIntVar,0), "
            SQL = SQL + "ICMSReducOpeIntVar = isnull(s.ICMSReducOpeIntVar,0), "
            SQL = SQL + "ICMSAliqFinalOpeIntVar = isnull(s.ICMSAliqFinalOpeIntVar,0) "
            SQL = SQL + " from ProdutosSefaz s, Produtos p, ProdutosFederal f, TORROREXCaixaEntrada c "
            ' All three caller values are used only as equality filters, so a product with no row
            ' for that UF or IndAtiv gives an empty result rather than an error.
            SQL = SQL + " where p.produto = " & Funcoes.aspas(COD_ITEM)
            SQL = SQL + " and s.Produto = p.Produto"
            SQL = SQL + " and f.Produto = p.Produto"
            ' TORROREXCaixaEntrada is tied to the products only through this filter, so it adds
            ' its one matching row's flags to every product row.
            SQL = SQL + " and Identificacao = " & Funcoes.aspas(CaixaEntrada)
            SQL = SQL + " and s.UF = " & Funcoes.aspas(UF)
            ' Both the state and federal rows must be valid on the server's current date; an
            ' expired or future-dated setup is skipped.
            SQL = SQL + " and Getdate () BETWEEN s.VigenciaInicio AND s.VigenciaFinal"
            SQL = SQL + " and Getdate () BETWEEN f.VigenciaInicio AND f.VigenciaFinal"
            SQL = SQL + " and s.IndAtivProd = " & Funcoes.aspas(IndAtiv)
            SQL = SQL + " order by s.VigenciaFinal desc, f.VigenciaFinal desc"
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' Fill adds rows to the Tabela table of the given dataset, creating the table if
            ' needed; with no match the table simply has no rows, so callers must check the row
            ' count.
            dtAdapter.Fill(dataset, "Tabela")
        Catch errDB As System.Data.OleDb.OleDbException
            'Mostra a mensagem de erro do banco de dados
            MsgBox("Mensagem do Banco de Dados: " + errDB.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            ' Exit Sub inside Catch still runs Finally, so the connection is closed on every path.
            Exit Sub
        Catch err As Exception
            'Mostra a mensagem de erro do Visual Basic 
            MsgBox("Mensagem: " + err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Stores the calculation-allowed flag for the current CaixaEntrada in the
    ''' PermiteCalculoInventario field instead of returning it.
    ''' </summary>
    Public Sub ConsultaPermiteCalculoInventario()
        Try
            'Define qual é a string de conexão que sera usada
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If
            'Abre a conexão com o banco de dados
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "select "
            SQL = SQL + "isnull(PermiteCalculoInventario,'N') as PermiteCalculoInventario "
            SQL = SQL + " from TORROREXCaixaEntrada "
            SQL = SQL + " where Identificacao = " & Funcoes.aspas(CaixaEntrada)
            cmd.CommandText = SQL
            ' A null column value becomes 'N' through isnull, but when no row matches
            ' Identificacao, ExecuteScalar returns Nothing and that is what the field receives.
            PermiteCalculoInventario = cmd.ExecuteScalar()
        Catch errDB As System.Data.OleDb.OleDbException
            'Mostra a mensagem de erro do banco de dados
            MsgBox("Mensagem do Banco de Dados: " + errDB.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch err As Exception
            'Mostra a mensagem de erro do Visual Basic 
            MsgBox("Mensagem: " + err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites H010 inventory rows of one period and reason so their item code, unit, ownership
    ''' indicator and participant match the product register; it returns True only when both updates
    ''' finish.
    ''' </summary>
    Public Function AjustaUnidadeCadastroH010(ByVal AnoImp As String, MesImp As String, ByVal MOT_INV As String) As Boolean
        ' Stays False if either update raises an error, since the Catch blocks do not change it.
        AjustaUnidadeCadastroH010 = False
        Try
            'Define qual é a string de conexão que sera usada
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If
            'Abre a conexão com o banco de dados
            If DB.State = ConnectionState.Closed Then DB.Open()
            Dim UsarPrdS As Boolean
            ' The Boolean chooses how products are matched to H010 rows in both updates below.
            UsarPrdS = Funcoes.UsarBaseFisicaSPED(PRD, INTE, TSPED, NomeDatabaseSPED)

            SQL = "update H010 set "
            SQL = SQL + "COD_ITEM	= p.Produto,"
            SQL = SQL + "UNID		= p.UnidadeEstoque,"
            ' A null or empty IndicadorPropriedade is written as '0'; any other value, for example
            ' '1', is copied as it is.
            SQL = SQL + "IND_PROP	= case when isnull(p.IndicadorPropriedade,'') = '' then '0' else p.IndicadorPropriedade end,"
            SQL = SQL + "COD_PART	= p.CnpjCpfPropriedade"
            ' PRD = "S" reads products from the database named in NomeDatabaseSPED, but only in
            ' this first update; the second update always reads the local Produtos table.
            If PRD = "S" Then
                SQL = SQL + " from [" + NomeDatabaseSPED + "].dbo.Produtos p with (nolock)"
            Else
                SQL = SQL + " from Produtos p with (nolock)"
            End If
            SQL = SQL + " where H010.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL = SQL + " and H010.Ano = " & Funcoes.aspas(AnoImp)
            SQL = SQL + " and H010.Mes = " & Funcoes.aspas(MesImp)
            SQL = SQL + " and H010.MOT_INV = " & Funcoes.aspas(MOT_INV)
            ' Only rows whose stored unit differs from the product's stock unit are touched, so
            ' running the method again leaves already-matching rows unchanged.
            SQL = SQL + " and UNID <> p.UnidadeEstoque"
            ' With the Boolean set, products are taken from the fixed cnpjcpfMandatorio value;
            ' otherwise they must belong to the same CaixaEntrada as the H010 row.
            If UsarPrdS = True Then
                SQL = SQL + " and p.cnpjcpfMandatorio = '99999999999999'"
            Else
                SQL = SQL + " and H010.CaixaEntrada = p.CaixaEntrada"
            End If
            SQL = SQL + " and p.Produto = H010.COD_ITEM"
            cmd.CommandText = SQL
            ' A timeout of 0 lets the update run with no time limit, since it can cover a whole
            ' period's items.
            cmd.CommandTimeout = 0
            cmd.ExecuteNonQuery()
            ' Second pass: rows with an empty unit whose COD_ITEM holds a product's CB or EAN
            ' instead of its code get COD_ITEM replaced by the product code, along with unit,
            ' IND_PROP and COD_PART.
            SQL = "update H010 set "
            SQL = SQL + "COD_ITEM	= p.Produto,"
            SQL = SQL + "UNID		= p.UnidadeEstoque,"
            SQL = SQL + "IND_PROP	= case when isnull(p.IndicadorPropriedade,'') = '' then '0' else p.IndicadorPropriedade end,"
            SQL = SQL + "COD_PART	= p.CnpjCpfPropriedade"
            SQL = SQL + " from Produtos p with (nolock)"
            SQL = SQL + " where H010.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL = SQL + " and H010.Ano = " & Funcoes.aspas(AnoImp)
            SQL = SQL + " and H010.Mes = " & Funcoes.aspas(MesImp)
            SQL = SQL + " and H010.MOT_INV = " & Funcoes.aspas(MOT_INV)
            If UsarPrdS = True Then
                SQL = SQL + " and p.cnpjcpfMandatorio = '99999999999999'"
                SQL = SQL + " and p.CB = H010.COD_ITEM"
            Else
                SQL = SQL + " and H010.CaixaEntrada = p.CaixaEntrada"
                SQL = SQL + " and p.EAN = H010.COD_ITEM"
            End If
            SQL = SQL + " and isnull(h010.UNID, '') = ''"
            SQL = SQL + " and p.Produto <> H010.COD_ITEM"
            ' For a row with an empty unit this compares '' to the product unit, so it excludes
            ' only products whose stock unit is also empty.
            SQL = SQL + " and isnull(UNID, '') <> p.UnidadeEstoque"
            cmd.CommandText = SQL
            cmd.CommandTimeout = 0
            cmd.ExecuteNonQuery()
            AjustaUnidadeCadastroH010 = True
        Catch errDB As System.Data.OleDb.OleDbException
            'Mostra a mensagem de erro do banco de dados
            MsgBox("Mensagem do Banco de Dados: " + errDB.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch err As Exception
            'Mostra a mensagem de erro do Visual Basic 
            MsgBox("Mensagem: " + err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Shows H010 items together with their H030 ICMS values for one period and reason in the grid,
    ''' optionally limited by the start of the product description.
    ''' </summary>
    Public Sub ConsultaInventarioH010_H030(ByRef DataGridView1 As System.Windows.Forms.DataGridView, Mes As String, Ano As String, MOT_INV As String, FiltroDesc As String)
        Try
            'Define qual é a string de conexão que sera usada
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If
            'Abre a conexão com o banco de dados
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' Clearing the columns lets the grid build its columns again from the new result
            ' instead of keeping those of an earlier binding.
            DataGridView1.Columns.Clear()
            SQL = "select h1.Ano       AnoPVA,"
            SQL = SQL + " h1.Mes       MesPVA,"
            SQL = SQL + " h1.CaixaEntrada,"
            SQL = SQL + " h1.MOT_INV,"
            SQL = SQL + " h1.COD_ITEM,"
            SQL = SQL + " h1.UNID,"
            SQL = SQL + " h1.QTD,"
            SQL = SQL + " h1.VL_UNIT,"
            SQL = SQL + " h1.VL_ITEM,"
            SQL = SQL + " h1.IND_PROP,"
            SQL = SQL + " h1.COD_PART,"
            SQL = SQL + " h1.TXT_COMPL,"
            SQL = SQL + " h1.COD_CTA,"
            SQL = SQL + " h1.VL_ITEM_IR,"
            SQL = SQL + " h3.VL_ICMS_OP,"
            SQL = SQL + " h3.VL_BC_ICMS_ST,"
            SQL = SQL + " h3.VL_ICMS_ST,"
            SQL = SQL + " h3.VL_FCP"
            ' These are inner joins, so an H010 item with no H030 row for the same CaixaEntrada,
            ' year, month, reason and item does not appear.
            SQL = SQL + " from	H010 h1  (nolock), Produtos p (nolock), H030  h3 (nolock)"
            SQL = SQL + " where	h1.COD_ITEM = p.Produto"
            SQL = SQL + " and p.cnpjcpfMandatorio = '99999999999999'"
            SQL = SQL + " and h1.CaixaEntrada = h3.CaixaEntrada"
            SQL = SQL + " and h1.Ano = h3.Ano"
            SQL = SQL + " and h1.Mes = h3.Mes"
            SQL = SQL + " and h1.MOT_INV = h3.MOT_INV"
            SQL = SQL + " and h1.COD_ITEM = h3.COD_ITEM"
            SQL = SQL + " and h1.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL = SQL + " and h1.Ano = " & Funcoes.aspas(Ano)
            SQL = SQL + " and h1.Mes = " & Funcoes.aspas(Mes)
            SQL = SQL + " and h1.MOT_INV = " & Funcoes.aspas(MOT_INV)
            'aplica filtro de descricao, se foi informado
            If Not FiltroDesc.Trim.Length = 0 Then
                ' Example: FiltroDesc "D'AGUA" becomes Like 'D''AGUA%', matching descriptions that
                ' start with D'AGUA; a blank or all-space filter adds nothing.
                SQL = SQL & "and   p.Descricao	Like '" & FiltroDesc.Replace("'", "''") & "%'"
            End If
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' The class-level DataSet is filled here, and Fill adds rows to any Tabela already in
            ' it, so the grid shows whatever that table holds.
            dtAdapter.Fill(DataSet, "Tabela")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"
        Catch errDB As System.Data.OleDb.OleDbException
            'Mostra a mensagem de erro do banco de dados
            MsgBox("Mensagem do Banco de Dados: " + errDB.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch err As Exception
            'Mostra a mensagem de erro do Visual Basic 
            MsgBox("Mensagem: " + err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Lists the H030 ICMS values for one period and reason, with each product's description,
    ''' sorted by description.
    ''' </summary>
    Public Sub ConsultaInventarioH030(ByRef DataGridView1 As System.Windows.Forms.DataGridView, Mes As String, Ano As String, MOT_INV As String, FiltroDesc As String)
        Try
            'Define qual é a string de conexão que sera usada
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If
            'Abre a conexão com o banco de dados
            If DB.State = ConnectionState.Closed Then DB.Open()
            DataGridView1.Columns.Clear()
            SQL = "select H030.COD_ITEM,"
            ' The description is converted to varchar(120) and trailing spaces are removed, so
            ' longer descriptions are cut at 120 characters.
            SQL = SQL + "Descricao = rtrim(convert(varchar(120),p.Descricao)),"
            SQL = SQL + "H030.VL_ICMS_OP,"
            SQL = SQL + "H030.VL_BC_ICMS_ST,"
            SQL = SQL + "H030.VL_ICMS_ST,"
            SQL = SQL + "H030.VL_FCP"
            SQL = SQL + " from	H030  (nolock), Produtos p (nolock)"
            SQL = SQL + " where	H030.COD_ITEM = p.Produto"
            SQL = SQL + " and p.cnpjcpfMandatorio = '99999999999999'"
            SQL = SQL + " and H030.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL = SQL + " and H030.Ano = " & Funcoes.aspas(Ano)
            SQL = SQL + " and H030.Mes = " & Funcoes.aspas(Mes)
            SQL = SQL + " and H030.MOT_INV = " & Funcoes.aspas(MOT_INV)
            'aplica filtro de descricao, se foi informado
            If Not FiltroDesc.Trim.Length = 0 Then
                SQL = SQL & "and   p.Descricao	Like '" & FiltroDesc.Replace("'", "''") & "%'"
            End If
            ' The sort is added after the optional filter so that the order by clause stays last
            ' in the statement.
            SQL = SQL & " order by p.Descricao"
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSet, "Tabela")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"
        Catch errDB As System.Data.OleDb.OleDbException
            'Mostra a mensagem de erro do banco de dados
            MsgBox("Mensagem do Banco de Dados: " + errDB.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch err As Exception
            'Mostra a mensagem de erro do Visual Basic 
            MsgBox("Mensagem: " + err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Removes every table from the shared DataSet and adds an empty TabAjusteInventario table for
    ''' year, month, reason, product, quantity, declared values and ICMS values.
    ''' </summary>
    Private Sub CriarEstruturaTabelaH010_H030()
        DataSet.Tables.Clear()
        Dim TabAjusteInventario As New DataTable("TabAjusteInventario")
        ' Columns.Add with only a name creates String columns, so the quantities and values are
        ' kept as text, and MaxLength rejects longer entries, for example a 13-character Qtde.
        TabAjusteInventario.Columns.Add("AnoPVA").MaxLength = 4
        TabAjusteInventario.Columns.Add("MesPVA").MaxLength = 2
        TabAjusteInventario.Columns.Add("MOT_INV").MaxLength = 3
        TabAjusteInventario.Columns.Add("Produto").MaxLength = 25
        TabAjusteInventario.Columns.Add("Qtde").MaxLength = 12
        TabAjusteInventario.Columns.Add("ValorInformado").MaxLength = 12
        TabAjusteInventario.Columns.Add("ValorInformadoIR").MaxLength = 12
        TabAjusteInventario.Columns.Add("TXT_COMPL").MaxLength = 50
        TabAjusteInventario.Columns.Add("VL_ICMS_OP").MaxLength = 12
        TabAjusteInventario.Columns.Add("VL_BC_ICMS_ST").MaxLength = 12
        TabAjusteInventario.Columns.Add("VL_ICMS_ST").MaxLength = 12
        TabAjusteInventario.Columns.Add("VL_FCP").MaxLength = 12
        DataSet.Tables.Add(TabAjusteInventario)
    End Sub
End Class

Imports System.Data.OleDb

Partial Public Class Produtos

#Region "Contrutor"

#End Region

#Region "Atributos"

    'PARAMETROS DAS CONNECTION STRINGS

#End Region

#Region "Rotinas Relacionado ao Produto"

#End Region

#Region "Dicionario de Colunas "

    ''' <summary>
    ''' Maps an internal grid column name to its on-screen caption. The result is set to the input
    ''' before the lookup, so a name with no entry comes back unchanged: "cEnq" gives "Código
    ''' Enquadramento", but "Descricao" gives "Descricao". The lookup uses the default
    ''' case-sensitive comparer, so "produto" does not match "Produto". The dictionary is rebuilt on
    ''' every call.
    ''' </summary>
    Public Function DicionarioColunasGridFederal(ByVal NomeColuna As String) As String
        Dim Dicionario As New Dictionary(Of String, String)
        DicionarioColunasGridFederal = NomeColuna

        'Produtos Federal
        Dicionario.Add("Produto", "Referencial")
        ' Every key must stay unique. Dictionary.Add throws ArgumentException on a repeated key.
        ' Because the table is rebuilt on every call, one duplicate would make every lookup fail,
        ' not only the one for that name.
        Dicionario.Add("VigenciaInicio", "Vigência Inicial")
        Dicionario.Add("VigenciaFinal", "Vigência Final")
        Dicionario.Add("IPI", "IPI")
        Dicionario.Add("cEnq", "Código Enquadramento")
        Dicionario.Add("ValorIPIPauta", "Valor IPI Pauta")
        Dicionario.Add("IndicadorApuracaoIPI", "Indicador IPI")
        Dicionario.Add("LRealPISValor", "LR PIS Valor")
        Dicionario.Add("LRealPISMonofasico", "LR PIS Monofásico")
        Dicionario.Add("LPresPISValor", "LP PIS Valor")
        Dicionario.Add("LPresPISMonofasico", "LP PIS Monofásico")
        Dicionario.Add("LRealCOFINSValor", "LR COFINS Valor")
        Dicionario.Add("LRealCOFINSMonofasico", "LR COFINS Monofásico")
        Dicionario.Add("LPresCOFINSValor", "LP COFINS Valor")
        Dicionario.Add("LPresCOFINSMonofasico", "LP COFINS Monofásico")

        Dicionario.Add("UnidPISCOFINS", "Unidade PIS/COFINS")
        ' From here the keys come in three sets: suffix 0, suffix 2 and no suffix. The sets map to
        ' the same captions, so CSTIpi0, CSTIpi2 and CSTIpi all show "CST IPI", and several grid
        ' columns can carry identical headers.
        Dicionario.Add("CSTIpi0", "CST IPI")
        Dicionario.Add("LeiIPI0", "Lei IPI")

        Dicionario.Add("NatRecPIS0", "NatRec PIS")
        'Coluna 2
        Dicionario.Add("CSTPISSaida0", "CST PIS LR Saída")
        Dicionario.Add("CSTPISSaidaLP0", "CST PIS LP Saída")
        Dicionario.Add("LRealPISAliqSaida0", "Aliquota PIS LR Saída")
        Dicionario.Add("LPresPISAliq0", "Aliquota PIS LP Saída")

        Dicionario.Add("NatRecCOFINS0", "NatRec COFINS")
        'Coluna 2
        Dicionario.Add("CSTCOFINSSaida0", "CST COFINS LR Saída")
        Dicionario.Add("CSTCOFINSSaidaLP0", "CST COFINS LP Saída")
        Dicionario.Add("LRealCOFINSAliqSaida0", "Aliquota COFINS LR Saída")
        Dicionario.Add("LPresCOFINSAliq0", "Aliquota COFINS LP Saída")

        ' Nada - PIS/COFINS LR Entrada
        Dicionario.Add("CSTPIS0", "CST PIS LR Entrada")
        Dicionario.Add("CSTPISLP0", "CST PIS LP Entrada")
        Dicionario.Add("LRealPISAliq0", "Aliquota PIS LR Entrada")

        Dicionario.Add("CSTCOFINS0", "CST COFINS LR Entrada")
        Dicionario.Add("CSTCOFINSLP0", "CST COFINS LP Entrada")
        Dicionario.Add("LRealCOFINSAliq0", "Aliquota COFINS LR Entrada")
        Dicionario.Add("LeiPIS0", "Lei PIS")
        Dicionario.Add("LeiCOFINS0", "Lei COFINS")

        Dicionario.Add("CSTIpi2", "CST IPI")
        Dicionario.Add("LeiIPI2", "Lei IPI")

        Dicionario.Add("NatRecPIS2", "NatRec PIS")
        'Coluna 2
        Dicionario.Add("CSTPISSaida2", "CST PIS LR Saída")
        Dicionario.Add("CSTPISSaidaLP2", "CST PIS LP Saída")
        Dicionario.Add("LRealPISAliqSaida2", "Aliquota PIS LR Saída")
        Dicionario.Add("LPresPISAliq2", "Aliquota PIS LP Saída")

        Dicionario.Add("NatRecCOFINS2", "NatRec COFINS")
        'Coluna 2
        Dicionario.Add("CSTCOFINSSaida2", "CST COFINS LR Saída")
        Dicionario.Add("CSTCOFINSSaidaLP2", "CST COFINS LP Saída")
        Dicionario.Add("LRealCOFINSAliqSaida2", "Aliquota COFINS LR Saída")
        Dicionario.Add("LPresCOFINSAliq2", "Aliquota COFINS LP Saída")

        ' Nada - PIS/COFINS LR Entrada
        Dicionario.Add("CSTPIS2", "CST PIS LR Entrada")
        Dicionario.Add("CSTPISLP2", "CST PIS LP Entrada")
        Dicionario.Add("LRealPISAliq2", "Aliquota PIS LR Entrada")

        Dicionario.Add("CSTCOFINS2", "CST COFINS LR Entrada")
        Dicionario.Add("CSTCOFINSLP2", "CST COFINS LP Entrada")
        Dicionario.Add("LRealCOFINSAliq2", "Aliquota COFINS LR Entrada")
        Dicionario.Add("LeiPIS2", "Lei PIS")
        Dicionario.Add("LeiCOFINS2", "Lei COFINS")


        Dicionario.Add("CSTIpi", "CST IPI")
        Dicionario.Add("LeiIPI", "Lei IPI")

        Dicionario.Add("NatRecPIS", "NatRec PIS")
        'Coluna 2
        Dicionario.Add("CSTPISSaida", "CST PIS LR Saída")
        Dicionario.Add("CSTPISSaidaLP", "CST PIS LP Saída")
        Dicionario.Add("LRealPISAliqSaida", "Aliquota PIS LR Saída")
        Dicionario.Add("LPresPISAliq", "Aliquota PIS LP Saída")

        Dicionario.Add("NatRecCOFINS", "NatRec COFINS")
        'Coluna 2
        Dicionario.Add("CSTCOFINSSaida", "CST COFINS LR Saída")
        Dicionario.Add("CSTCOFINSSaidaLP", "CST COFINS LP Saída")
        Dicionario.Add("LRealCOFINSAliqSaida", "Aliquota COFINS LR Saída")
        Dicionario.Add("LPresCOFINSAliq", "Aliquota COFINS LP Saída")

        ' Nada - PIS/COFINS LR Entrada
        Dicionario.Add("CSTPIS", "CST PIS LR Entrada")
        Dicionario.Add("CSTPISLP", "CST PIS LP Entrada")
        Dicionario.Add("LRealPISAliq", "Aliquota PIS LR Entrada")

        Dicionario.Add("CSTCOFINS", "CST COFINS LR Entrada")
        Dicionario.Add("CSTCOFINSLP", "CST COFINS LP Entrada")
        Dicionario.Add("LRealCOFINSAliq", "Aliquota COFINS LR Entrada")
        Dicionario.Add("LeiPIS", "Lei PIS")
        Dicionario.Add("LeiCOFINS", "Lei COFINS")

        ' These three keys have no suffixed variants. "IPISaida" and the earlier "IPI" both give
        ' the caption "IPI".
        Dicionario.Add("IPISaida", "IPI")
        Dicionario.Add("CSTPISCofins", "CST Saída PIS/COFINS")
        Dicionario.Add("NatRecPISCofins", "NatRec PIS/COFINS")

        ' ContainsKey guards the indexer, which would throw KeyNotFoundException for an unknown
        ' name and lose the pass-through default.
        If Dicionario.ContainsKey(NomeColuna) Then
            DicionarioColunasGridFederal = Dicionario(NomeColuna)
        End If

    End Function

#End Region

    ''' <summary>
    ''' Writes every grid row to Produtos, then ProdutosSefaz, then ProdutosFederal. For each table
    ''' it first runs a "select 1" probe on that table's key. It then runs the insert or update text
    ''' returned by the matching helper, so existing rows are updated and new ones inserted. Returns
    ''' True only when the loop completes. Any exception shows a message box and leaves False. No
    ''' transaction is opened here, so rows written before a failure stay written.
    ''' </summary>
    Public Function GravaImportacaoProdutosSimplesClientesSemrevisao(ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByRef ProgressBar1 As System.Windows.Forms.ToolStripProgressBar, ByRef lblUltimoRegistro As System.Windows.Forms.ToolStripStatusLabel, ByVal Origem As String, IndAtiv As String, MySettingsUsuarioLogin As String) As Boolean
        GravaImportacaoProdutosSimplesClientesSemrevisao = False

        Dim LinhaGridCompras As Integer
        Try
            ' DB, cmd, RS and SQL are not declared locally and are shared with other methods here.
            ' CaixaEntradaDeCentralizadorFiscalAmigo points DB at another database, so the
            ' connection string is reassigned on each call. OleDbConnection rejects a new
            ' connection string while open, so DB must be closed on entry.
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ' Maximum equals the row count and Value grows by one per finished row, so the bar is
            ' full exactly after the last row. With zero rows the loop never runs and the method
            ' returns True.
            ProgressBar1.Maximum = (DataGridView1.Rows.Count)
            ProgressBar1.Visible = True
            lblUltimoRegistro.Visible = True
            Dim Existe As Boolean = False
            For LinhaGridCompras = 0 To DataGridView1.Rows.Count - 1

                'Incluindo Produtos 
                SQL = "select 1 from Produtos (nolock)"
                SQL = SQL & " where cnpjcpfMandatorio = " & Funcoes.aspas(DataGridView1.Rows(LinhaGridCompras).Cells("cnpjcpfMandatorio").Value.ToString.Trim)
                SQL = SQL & " and Produto = " & Funcoes.aspas(DataGridView1.Rows(LinhaGridCompras).Cells("Produto").Value.ToString.Trim)
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                ' Read is True if at least one row matched. The reader is closed before cmd is
                ' reused, because the connection cannot run another command while a reader is
                ' open.
                Existe = RS.Read
                RS.Close()
                ' The helper returns an insert when Existe is False and an update otherwise.
                ' ExecuteReader only runs that statement, and the reader is closed without
                ' reading.
                cmd.CommandText = GravaImportacaoProdutosSimplesClientesSemrevisao_Produtos(DataGridView1, Existe, LinhaGridCompras)
                RS = cmd.ExecuteReader
                RS.Close()

                ' ProdutosSefaz is also keyed by UF and by the start date from the
                ' SefazVigenciaInicio cell. CDate parses the cell under the current culture, and
                ' Format rewrites it as year/month/day, so the database sees one layout. Non-date
                ' text makes CDate throw and stops the import.
                SQL = "select 1 from ProdutosSefaz (nolock)"
                SQL = SQL & " where cnpjcpfMandatorio = " & Funcoes.aspas(DataGridView1.Rows(LinhaGridCompras).Cells("cnpjcpfMandatorio").Value.ToString.Trim)
                SQL = SQL & " and Produto = " & Funcoes.aspas(DataGridView1.Rows(LinhaGridCompras).Cells("Produto").Value.ToString.Trim)
                SQL = SQL & " and UF = " & Funcoes.aspas(DataGridView1.Rows(LinhaGridCompras).Cells("UF").Value.ToString.Trim)
                SQL = SQL & " and VigenciaInicio = " & Funcoes.aspas(Format(CDate(DataGridView1.Rows(LinhaGridCompras).Cells("SefazVigenciaInicio").Value.ToString.Trim), "yyyy/MM/dd"))
                ' The text from Funcoes.AjustaAtividade is appended after the last condition. The
                ' ProdutosSefaz helper appends the same call to its update, so the probe and the
                ' update see the same rows.
                SQL = SQL & Funcoes.AjustaAtividade(IndAtiv, "ProdutosSefaz")
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                Existe = RS.Read
                RS.Close()
                cmd.CommandText = GravaImportacaoProdutosSimplesClientesSemrevisao_ProdutosSefaz(DataGridView1, Existe, LinhaGridCompras, IndAtiv)
                RS = cmd.ExecuteReader
                RS.Close()

                ' ProdutosFederal has no UF in its key and takes its start date from the separate
                ' FederalVigenciaInicio cell. One grid row therefore carries both validity
                ' periods.
                SQL = "select 1 from ProdutosFederal (nolock)"
                SQL = SQL & " where cnpjcpfMandatorio = " & Funcoes.aspas(DataGridView1.Rows(LinhaGridCompras).Cells("cnpjcpfMandatorio").Value.ToString.Trim)
                SQL = SQL & " and Produto = " & Funcoes.aspas(DataGridView1.Rows(LinhaGridCompras).Cells("Produto").Value.ToString.Trim)
                SQL = SQL & " and VigenciaInicio = " & Funcoes.aspas(Format(CDate(DataGridView1.Rows(LinhaGridCompras).Cells("FederalVigenciaInicio").Value.ToString.Trim), "yyyy/MM/dd"))
                SQL = SQL & Funcoes.AjustaAtividade(IndAtiv, "ProdutosFederal")
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                Existe = RS.Read
                RS.Close()
                cmd.CommandText = GravaImportacaoProdutosSimplesClientesSemrevisao_ProdutosFederal(DataGridView1, Existe, LinhaGridCompras, IndAtiv)
                RS = cmd.ExecuteReader
                RS.Close()

                ' Progress advances only after all three tables are written for the row. DoEvents
                ' lets the form repaint during a long import.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ' Str adds a leading space to non-negative numbers, and the index is zero-based.
                ' The first row therefore shows "Linha:  0" with two spaces.
                lblUltimoRegistro.Text = "Ultimo Produto: " & DataGridView1.Rows(LinhaGridCompras).Cells("Produto").Value & "  - Linha: " & Str(LinhaGridCompras)
                System.Windows.Forms.Application.DoEvents()

            Next
            GravaImportacaoProdutosSimplesClientesSemrevisao = True
        Catch oExcept As OleDbException
            ' This Catch must stay before the general Exception clause, or database errors would
            ' never reach it.
            MsgBox("Mensagem do Banco de Dados: " & oExcept.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Closing in Finally, on success or failure, leaves DB closed for the next
            ' connection-string assignment.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns, without executing it, the SQL for one grid row of Produtos. When JaCadastrado is
    ''' False it is an insert of all columns; otherwise it is an update. The local SQL shadows the
    ''' shared SQL field, so the caller's variable is untouched.
    ''' </summary>
    Private Function GravaImportacaoProdutosSimplesClientesSemrevisao_Produtos(ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByVal JaCadastrado As Boolean, ByVal linha As Integer) As String
        GravaImportacaoProdutosSimplesClientesSemrevisao_Produtos = ""
        Dim SQL As String = ""

        If JaCadastrado = False Then
            SQL = "insert into Produtos ("

            SQL = SQL & "cnpjcpfMandatorio,"
            SQL = SQL & "Produto,"
            SQL = SQL & "ProdutoRegistroSped,"
            SQL = SQL & "CB,"
            SQL = SQL & "Apelido,"
            SQL = SQL & "Descricao,"
            SQL = SQL & "DescricaoFiscal,"
            SQL = SQL & "UnidadeEstoque,"
            SQL = SQL & "TipoItem,"
            SQL = SQL & "GeneroItem,"
            SQL = SQL & "capitulo,"
            SQL = SQL & "item,"
            SQL = SQL & "FatorConvComercial,"
            SQL = SQL & "ContaContabil ,"
            SQL = SQL & "ContaContabilEntradas ,"
            SQL = SQL & "IndicadorPropriedade,"
            SQL = SQL & "ArmazemSped "
            SQL = SQL & ") VALUES ("
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("cnpjcpfMandatorio").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Produto").Value.ToString.Trim) & ","
            ' ProdutoRegistroSped is filled from the Produto cell, so on insert both columns hold
            ' the same code.
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Produto").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CB").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Apelido").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Descricao").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("DescricaoFiscal").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("UnidadeEstoque").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("TipoItem").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("GeneroItem").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("capitulo").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("item").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("FatorConvComercial").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("ContaContabil").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("ContaContabilEntradas").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("IndicadorPropriedade").Value.ToString.Trim) & ","
            SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("ArmazemSped").Value.ToString.Trim) & ")"
        Else
            ' The update leaves ProdutoRegistroSped, FatorConvComercial, ContaContabil,
            ' ContaContabilEntradas, IndicadorPropriedade and ArmazemSped untouched. Re-importing
            ' an existing product never changes those columns.
            SQL = "update Produtos set "
            SQL = SQL & "CB = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CB").Value.ToString.Trim) & ","
            SQL = SQL & "Apelido = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Apelido").Value.ToString.Trim) & ","
            SQL = SQL & "Descricao = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Descricao").Value.ToString.Trim) & ","
            SQL = SQL & "DescricaoFiscal = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("DescricaoFiscal").Value.ToString.Trim) & ","
            SQL = SQL & "UnidadeEstoque = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("UnidadeEstoque").Value.ToString.Trim) & ","
            SQL = SQL & "TipoItem = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("TipoItem").Value.ToString.Trim) & ","
            SQL = SQL & "GeneroItem = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("GeneroItem").Value.ToString.Trim) & ","
            SQL = SQL & "capitulo = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("capitulo").Value.ToString.Trim) & ","
            SQL = SQL & "item = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("item").Value.ToString.Trim)

            ' These WHERE keys match the caller's probe, so the update hits the rows whose
            ' existence was checked.
            SQL = SQL & " where cnpjcpfMandatorio = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("cnpjcpfMandatorio").Value.ToString.Trim)
            SQL = SQL & " and Produto = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Produto").Value.ToString.Trim)
        End If
        GravaImportacaoProdutosSimplesClientesSemrevisao_Produtos = SQL
    End Function

#Region "MONITOR FISCAL"

    ''' <summary>
    ''' Returns True when some TORROREXCaixaEntradaRelacionamentos row for this Centralizador and
    ''' CaixaEntrada joins to a TORROREXRelacionamentos row that meets either condition below.
    ''' Otherwise, or after an error shown in a message box, it returns False. It repoints the
    ''' shared DB and closes it in Finally. Calling it while the import loop holds DB open would
    ''' therefore break that loop.
    ''' </summary>
    Public Function CaixaEntradaDeCentralizadorFiscalAmigo(ByVal Centralizador As String, ByVal CaixaEntrada As String) As Boolean
        CaixaEntradaDeCentralizadorFiscalAmigo = False
        Try
            DB.ConnectionString = ConnectionStringMYGASGER
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' The tables are listed with a comma and joined in WHERE on IDRelacionamento. The
            ' vbTab characters are only whitespace inside the SQL.
            SQL = "select 1 from TORROREXCaixaEntradaRelacionamentos rel (NOLOCK), TORROREXRelacionamentos re (NOLOCK)"
            SQL += " where rel.Centralizador = " & Funcoes.aspas(Centralizador)
            SQL += " and rel.CaixaEntrada" & vbTab & "= " & Funcoes.aspas(CaixaEntrada)
            SQL = SQL & " and rel.IDRelacionamento" & vbTab & "= re.IDRelacionamento"
            ' These parentheses confine the OR. Without them, any row with a listed
            ' IDRelacionamento would match whatever Centralizador and CaixaEntrada were passed.
            SQL = SQL & " and ( "
            SQL = SQL & " re.IDTipoRelacionamento in (7, 8)" 'quando o centralizador enviar notas para a entrada das filiais
            SQL = SQL & " or rel.IDRelacionamento in (49,50,82,84,249,327,477,478,479,480,481,482)" 'quando o centralizador for uma filial e o CNPJ da empresa estiver dentro do arquivo
            SQL = SQL & " )"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                CaixaEntradaDeCentralizadorFiscalAmigo = True
            End If
        Catch oExcept As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & oExcept.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' RS is closed before DB, and only when it is set and still open. An exception may
            ' come before ExecuteReader assigns it, or RS may still hold a reader closed by an
            ' earlier call.
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then
                RS.Close()
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

#End Region

End Class

Imports MideFen.TORROREXMonitorFuncoes
Partial Public Class Produtos

#Region "GravaImportacaoProdutosSimplesClientes"


    ''' <summary>
    ''' Builds, without running it, the SQL for one grid row of ProdutosSefaz. When JaCadastrado is
    ''' False it is an insert. Otherwise it is an update keyed by cnpjcpfMandatorio, Produto, UF and
    ''' start date, plus the text from Funcoes.AjustaAtividade. IndAtiv fills IndAtivProd on insert;
    ''' every other value comes from row linha. The caller sets JaCadastrado with a probe on the
    ''' same key. So a known validity period is overwritten, and a new start date adds a row.
    ''' </summary>
    Private Function GravaImportacaoProdutosSimplesClientesSemrevisao_ProdutosSefaz(ByRef DataGridView1 As DataGridView, ByVal JaCadastrado As Boolean, ByVal linha As Integer, ByVal IndAtiv As String) As String

        ' The local SQL below shadows the shared SQL field, so building this statement leaves the
        ' caller's probe text alone.
        Dim Resp As String = ""

        'populando sql de inserção 
        Dim SQL As String = ""

        ' JaCadastrado reflects the caller's ProdutosSefaz probe. If that probe and the WHERE
        ' clause below ever diverge, the update can match no row. That raises no error, so the
        ' grid row is silently not saved.
        If JaCadastrado = False Then
            ' The column list and the VALUES list are positional, each with 42 entries in the same
            ' order. Changing one list without the other shifts every later value into the wrong
            ' column or makes the insert fail.
            SQL = "insert into ProdutosSefaz ("
            SQL += "IndAtivProd,"
            SQL += "cnpjcpfMandatorio,"
            SQL += "Produto,"
            SQL += "UF,"
            SQL += "VigenciaInicio,"
            SQL += "VigenciaFinal,"
            SQL += "CSTInd,"
            SQL += "ICMSAliqOpeInt,"
            SQL += "ICMSAliqOpeIntFCP,"
            SQL += "ICMSReducOpeInt,"
            SQL += "ICMSAliqFinalOpeInt,"
            SQL += "IVAOpeInt,"
            SQL += "ICMSValorPautaOpeInt,"
            SQL += "LeiICMSOpetInt,"
            SQL += "IVAAjustado,"
            SQL += "IVAAjustadoImp,"
            SQL += "CSTVar,"
            SQL += "ICMSAliqOpeIntVar,"
            SQL += "ICMSAliqOpeIntFCPVar,"
            SQL += "ICMSReducOpeIntVar,"
            SQL += "ICMSAliqFinalOpeIntVar,"
            SQL += "IVAOpeIntVar,"
            SQL += "ICMSValorPautaOpeIntVar,"
            SQL += "LeiICMSOpetIntVar,"
            SQL += "IVAAjustadoVar,"
            SQL += "IVAAjustadoImpVar,"
            ' ICMS columns come in three groups, with suffixes none, Var and Atc. The Atc group
            ' has no LeiICMS column, so it has one column fewer than the other two.
            SQL += "CST,"
            SQL += "ICMSAliqOpeIntAtc,"
            SQL += "ICMSAliqOpeIntFCPAtc,"
            SQL += "ICMSReducOpeIntAtc,"
            SQL += "ICMSAliqFinalOpeIntAtc,"
            SQL += "IVAOpeIntAtc,"
            SQL += "ICMSValorPautaOpeIntAtc,"
            SQL += "IVAAjustadoAtc,"
            SQL += "IVAAjustadoImpAtc,"
            SQL += "SaidaCST,"
            SQL += "SaidaCSTECF,"
            SQL += "CEST,"
            SQL += "SaidaICMSAliq,"
            SQL += "SaidaICMSAliqFCP,"
            SQL += "SaidaICMSAliqReducao,"
            ' The last column takes no trailing comma before the closing parenthesis.
            SQL += "SaidaICMSAliqECF"
            SQL += ") VALUES ("
            ' The first value is the IndAtiv argument, not a grid cell, which matches IndAtivProd
            ' being the first column.
            SQL += Funcoes.aspas(IndAtiv) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("cnpjcpfMandatorio").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("Produto").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("UF").Value.ToString.Trim) & ","
            ' The grid calls this date SefazVigenciaInicio, to keep it apart from
            ' FederalVigenciaInicio in the same row. It is parsed by CDate under the current
            ' culture and rewritten as year/month/day, exactly as in the caller's probe.
            SQL += Funcoes.aspas(Format(CDate(DataGridView1.Rows(linha).Cells("SefazVigenciaInicio").Value.ToString.Trim), "yyyy/MM/dd")) & ","
            ' The end date is converted the same way. An empty or non-date cell makes CDate throw,
            ' and the caller's Catch then ends the whole import, not just this row.
            SQL += Funcoes.aspas(Format(CDate(DataGridView1.Rows(linha).Cells("SefazVigenciaFinal").Value.ToString.Trim), "yyyy/MM/dd")) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTInd").Value.ToString.Trim) & ","
            ' Rates, reductions, IVA and pauta values go through Funcoes.SQLDecimal. CST codes,
            ' CEST and the Lei texts go through Funcoes.aspas. A new column should use the same
            ' helper as its neighbours of the same kind in both branches.
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeInt").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntFCP").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInt").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqFinalOpeInt").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAOpeInt").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSValorPautaOpeInt").Value.ToString.Trim) & ","
            ' The LeiICMSOpetInt cell goes through Funcoes.aspas, like the Var group's equivalent,
            ' even though it sits among SQLDecimal columns.
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetInt").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustado").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoImp").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTVar").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntVar").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntFCPVar").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeIntVar").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqFinalOpeIntVar").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAOpeIntVar").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSValorPautaOpeIntVar").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetIntVar").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoVar").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoImpVar").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("CST").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntAtc").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntFCPAtc").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeIntAtc").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqFinalOpeIntAtc").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAOpeIntAtc").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSValorPautaOpeIntAtc").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoAtc").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoImpAtc").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaCST").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaCSTECF").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("CEST").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliq").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliqFCP").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliqReducao").Value.ToString.Trim) & ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliqECF").Value.ToString.Trim) & ")"
        Else
            ' Unlike the Produtos update, this rewrites every non-key column, including
            ' VigenciaFinal. The key columns and IndAtivProd are never changed, so an existing
            ' period keeps its identity and only its content and end date move.
            SQL = "update ProdutosSefaz set "
            SQL += "VigenciaFinal = " & Funcoes.aspas(Format(CDate(DataGridView1.Rows(linha).Cells("SefazVigenciaFinal").Value.ToString.Trim), "yyyy/MM/dd")) & ","
            SQL += "CSTInd = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTInd").Value.ToString.Trim) & ","
            SQL += "ICMSAliqOpeInt = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeInt").Value.ToString.Trim) & ","
            SQL += "ICMSAliqOpeIntFCP = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntFCP").Value.ToString.Trim) & ","
            SQL += "ICMSReducOpeInt = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInt").Value.ToString.Trim) & ","
            SQL += "ICMSAliqFinalOpeInt = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqFinalOpeInt").Value.ToString.Trim) & ","
            SQL += "IVAOpeInt = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAOpeInt").Value.ToString.Trim) & ","
            SQL += "ICMSValorPautaOpeInt = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSValorPautaOpeInt").Value.ToString.Trim) & ","
            SQL += "LeiICMSOpetInt = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetInt").Value.ToString.Trim) & ","
            SQL += "IVAAjustado = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustado").Value.ToString.Trim) & ","
            SQL += "IVAAjustadoImp = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoImp").Value.ToString.Trim) & ","
            SQL += "CSTVar = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTVar").Value.ToString.Trim) & ","
            SQL += "ICMSAliqOpeIntVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntVar").Value.ToString.Trim) & ","
            SQL += "ICMSAliqOpeIntFCPVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntFCPVar").Value.ToString.Trim) & ","
            SQL += "ICMSReducOpeIntVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeIntVar").Value.ToString.Trim) & ","
            SQL += "ICMSAliqFinalOpeIntVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqFinalOpeIntVar").Value.ToString.Trim) & ","
            SQL += "IVAOpeIntVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAOpeIntVar").Value.ToString.Trim) & ","
            SQL += "ICMSValorPautaOpeIntVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSValorPautaOpeIntVar").Value.ToString.Trim) & ","
            SQL += "LeiICMSOpetIntVar = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetIntVar").Value.ToString.Trim) & ","
            SQL += "IVAAjustadoVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoVar").Value.ToString.Trim) & ","
            SQL += "IVAAjustadoImpVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoImpVar").Value.ToString.Trim) & ","
            SQL += "CST = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CST").Value.ToString.Trim) & ","
            SQL += "ICMSAliqOpeIntAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntAtc").Value.ToString.Trim) & ","
            SQL += "ICMSAliqOpeIntFCPAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntFCPAtc").Value.ToString.Trim) & ","
            SQL += "ICMSReducOpeIntAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeIntAtc").Value.ToString.Trim) & ","
            SQL += "ICMSAliqFinalOpeIntAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqFinalOpeIntAtc").Value.ToString.Trim) & ","
            SQL += "IVAOpeIntAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAOpeIntAtc").Value.ToString.Trim) & ","
            SQL += "ICMSValorPautaOpeIntAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSValorPautaOpeIntAtc").Value.ToString.Trim) & ","
            SQL += "IVAAjustadoAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoAtc").Value.ToString.Trim) & ","
            SQL += "IVAAjustadoImpAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoImpAtc").Value.ToString.Trim) & ","
            SQL += "SaidaCST = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaCST").Value.ToString.Trim) & ","
            SQL += "SaidaCSTECF = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaCSTECF").Value.ToString.Trim) & ","
            SQL += "CEST = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CEST").Value.ToString.Trim) & ","
            SQL += "SaidaICMSAliq = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliq").Value.ToString.Trim) & ","
            SQL += "SaidaICMSAliqFCP = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliqFCP").Value.ToString.Trim) & ","
            SQL += "SaidaICMSAliqReducao = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliqReducao").Value.ToString.Trim) & ","
            ' The last SET item takes no comma because the WHERE text follows directly.
            SQL += "SaidaICMSAliqECF = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliqECF").Value.ToString.Trim)

            ' These conditions repeat the caller's probe one for one: the same cells and the same
            ' CDate and Format conversion for the start date.
            SQL += " where cnpjcpfMandatorio = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("cnpjcpfMandatorio").Value.ToString.Trim)
            SQL += " and Produto = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Produto").Value.ToString.Trim)
            SQL += " and UF = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("UF").Value.ToString.Trim)
            SQL += " and VigenciaInicio = " & Funcoes.aspas(Format(CDate(DataGridView1.Rows(linha).Cells("SefazVigenciaInicio").Value.ToString.Trim), "yyyy/MM/dd"))

            ' AjustaAtividade is appended last, as in the probe, and gets the table name
            ' ProdutosSefaz. The insert branch does not call it; IndAtiv reaches the table only
            ' through IndAtivProd.
            SQL += Funcoes.AjustaAtividade(IndAtiv, "ProdutosSefaz")

        End If

        ' Both branches assign SQL, so the caller always receives a full insert or update
        ' statement for the row.
        Resp = SQL

        Return Resp
    End Function

#End Region

  
End Class

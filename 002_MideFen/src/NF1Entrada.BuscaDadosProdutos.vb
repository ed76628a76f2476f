' Fills one invoice item's product fields by looking the item up in the product registry or in
' earlier invoice items, then reads ICMS, PIS and COFINS through a stored procedure, and
' separately rebuilds an invoice header's totals from its items. Both methods build SQL text by
' concatenation, run it through the class's shared DB connection, cmd command and RS reader, and
' close the connection in Finally if it is open. CaixaEntrada must be set before the lookup, and
' CaixaEntrada, Numero, Serie and CNPJCPFEmitente before the rebuild. Database and other errors
' are rethrown as a plain Exception carrying the original message.
Partial Public Class NF1Entrada

    ''' <summary>
    ''' Returns False when no row is found, and True otherwise. With PRD = "S" it first searches
    ''' with the tax-validity date filter and, on a miss, searches once more without that filter.
    ''' Any other PRD searches this CaixaEntrada's earlier invoice items and skips the tax lookup.
    ''' </summary>
    Public Function BuscaDadosProdutosVIEW(ByVal CodigoItem As String, ByVal DescItem As String, ByVal PRD As String, ByVal UF As String, ByVal IndAtiv As String, ByVal DataBase As Date) As Boolean
        BuscaDadosProdutosVIEW = False

        ' Marks the second pass. While it is False the query requires DataBase to fall between
        ' vigenciainicio and vigenciafinal. Once it is True that filter is dropped, so any
        ' ProdutosFederal row of the product can match.
        Dim Federal As Object = False

        'Limpa a variável de retorno
        TipoItem = ""
        ' EAN, NCM, Descricao, ICMS and the PIS and COFINS fields are not reset, so when the
        ' product lookup finds no row they keep the values of an earlier call.
        CFOPItem = ""
        OrigemMercadoria = ""
        Tributacao = ""
        Unidade = ""
        CodigoServicoISS = ""
        SitTribISSQN = ""
        ' These two are filled only by the ICMS procedure, so on the invoice-history path and on a
        ' procedure miss they stay empty.
        ICMSReducOpeInt = ""
        ICMSAliqOpeInt = ""

        Try

            While True

                ' Registry path. TipoItem becomes 'P' when CodigoServico is null or 0 and 'S'
                ' otherwise; for example, a null CodigoServico goes through isnull to 0 and gives
                ' 'P'. CFOPItem, Tributacao and SitTribISSQN come back empty, and the origin comes
                ' back as '0'.
                If PRD = "S" Then

                    SQL = "select TipoItem = case when isnull(CodigoServico,0) = 0 then 'P' else 'S' end,"
                    SQL = SQL & " CodigoProduto = p.Produto,"
                    SQL = SQL & " EAN = p.CB,"
                    SQL = SQL & " p.Descricao,"
                    ' NCM is the capitulo column joined with the item column as text.
                    SQL = SQL & " NCM = p.capitulo + p.item,"
                    SQL = SQL & " Unidade = p.UnidadeEstoque,"
                    SQL = SQL & " CFOPItem = '',"
                    SQL = SQL & " OrigemMercadoria = '0',"
                    SQL = SQL & " Tributacao = '',"
                    SQL = SQL & " CodigoServicoISS = p.CodigoServico,"
                    SQL = SQL & " SitTribISSQN = '',"
                    SQL = SQL & " f.CSTPisSaida, "
                    SQL = SQL & " f.CSTCofinsSaida"
                    SQL = SQL & " from Produtos p with (nolock), ProdutosFederal f with (nolock)"
                    SQL = SQL & " where p.cnpjcpfMandatorio = '99999999999999'"
                    SQL = SQL & " and p.Produto = f.Produto"
                    SQL = SQL & " and p.Produto = " & Funcoes.aspas(CodigoItem)
                    ' Format gives the date as yyyy/MM/dd, which is quoted and compared against
                    ' the validity range.
                    If Not Federal Then SQL = SQL & " and " & Funcoes.aspas(Format(DataBase, "yyyy/MM/dd")) & " between vigenciainicio and vigenciafinal"
                    ' Appends a condition built from IndAtiv against the ProdutosFederal alias f.
                    SQL = SQL & Funcoes.AjustaAtividade(IndAtiv, "f")
                    ' The description filter is added only when DescItem is non-blank, and it
                    ' requires an exact match.
                    If DescItem.Trim.Length <> 0 Then SQL = SQL & " and p.descricao = " & Funcoes.aspas(DescItem)
                    ' When several federal rows match, the row read first is the one whose
                    ' validity ends last.
                    SQL = SQL & " order by f.VigenciaFinal desc"

                Else

                    ' History path: takes the single latest item of this product in the same
                    ' CaixaEntrada, newest emission date first and, on equal dates, highest EAN
                    ' first.
                    SQL = "select top 1 "
                    SQL = SQL & "TipoItem,"
                    SQL = SQL & "CodigoProduto,"
                    SQL = SQL & "EAN,"
                    SQL = SQL & "Descricao, "
                    SQL = SQL & "NCM,"
                    SQL = SQL & "Unidade,"
                    SQL = SQL & "CFOPItem,"
                    SQL = SQL & "OrigemMercadoria,"
                    SQL = SQL & "Tributacao,"
                    SQL = SQL & "CodigoServicoISS,"
                    SQL = SQL & "SitTribISSQN,"
                    SQL = SQL & " CSTPisSaida = i.TributacaoPIS, "
                    SQL = SQL & " CSTCofinsSaida = i.TributacaoCOFINS"
                    SQL = SQL & " from TORROREXNota1Item i, TORROREXNota1 n"
                    SQL = SQL & " where i.Serie = n.Serie"
                    SQL = SQL & " and i.Numero  = n.Numero"
                    SQL = SQL & " and i.CaixaEntrada = n.CaixaEntrada"
                    SQL = SQL & " and i.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                    SQL = SQL & " and i.CodigoProduto = " & Funcoes.aspas(CodigoItem)
                    If DescItem.Trim.Length <> 0 Then SQL = SQL & " and i.descricao = " & Funcoes.aspas(DescItem)
                    SQL = SQL & " order by n.DataEmissao DESC, i.EAN DESC"

                End If

                If DB.State = ConnectionState.Closed Then DB.Open()

                cmd.CommandText = SQL
                ' RS is the shared reader. On a hit it is closed before Exit While, and on a miss
                ' it is closed below, so it is closed before the next ExecuteReader on the
                ' connection.
                RS = cmd.ExecuteReader
                If RS.Read Then
                    TipoItem = RS("TipoItem").ToString.Trim
                    EAN = RS("EAN").ToString.Trim
                    Descricao = RS("Descricao").ToString.Trim
                    DescItem = RS("Descricao").ToString.Trim
                    NCM = RS("NCM").ToString.Trim
                    Unidade = RS("Unidade").ToString.Trim
                    ' CFOPItem was cleared at the start of this call and nothing sets it before
                    ' this line, so the row's value is taken. The same holds for Tributacao two
                    ' lines down.
                    If CFOPItem.Trim.Length = 0 Then CFOPItem = RS("CFOPItem").ToString.Trim
                    OrigemMercadoria = RS("OrigemMercadoria").ToString.Trim
                    If Tributacao.Trim.Length = 0 Then Tributacao = RS("Tributacao").ToString.Trim
                    CodigoServicoISS = RS("CodigoServicoISS").ToString.Trim
                    SitTribISSQN = RS("SitTribISSQN").ToString.Trim
                    ' These CST values may be replaced below when the federal procedure returns a
                    ' row.
                    CSTPis = RS("CSTPisSaida").ToString.Trim
                    CSTCofins = RS("CSTCofinsSaida").ToString.Trim
                    RS.Close()

                    'TORROREX 016
                    Exit While
                End If
                RS.Close()

                ' Only the registry path retries, and only once. The retry runs the same query
                ' without the validity-date filter.
                If PRD = "S" Then
                    If Not Federal Then
                        Federal = True
                        'Tenta buscar nas tabelas da RECEITA.
                        Continue While
                    End If
                End If
                ' Reached on a miss after the retry, or on any miss in the history path; the
                ' return value stays False.
                Exit Function

            End While

            ' Reached only through Exit While, that is, after a row was read.
            If True Then

                ' Taxes are looked up only on the product-registry path. On the invoice-history
                ' path the function returns True with ICMS, PIS and COFINS untouched.
                If PRD = "S" Then

                    ' With Tipo 'S', the procedure receives the product, UF, reference date and
                    ' IndAtiv, and returns the CST and the ICMS rates.
                    SQL = "exec PrTORROREXRecuperaImpostos2 "
                    SQL = SQL & "@Tipo = 'S',"
                    SQL = SQL & "@Produto = " & Funcoes.aspas(CodigoItem) & ","
                    SQL = SQL & "@UF = " & Funcoes.aspas(UF) & ","
                    SQL = SQL & "@DataReferencia = " & Funcoes.aspas(Format(DataBase, "yyyy/MM/dd")) & ","
                    SQL = SQL & "@IndAtivProd = " & Funcoes.aspas(IndAtiv)

                    cmd.CommandText = SQL
                    RS = cmd.ExecuteReader
                    ' Without a row, Tributacao keeps its value and ICMS is cleared, while
                    ' ICMSReducOpeInt and ICMSAliqOpeInt stay empty from the reset.
                    If RS.Read Then

                        Tributacao = RS("CST").ToString.Trim
                        ' The comma is replaced by a dot because Val reads only a dot as the
                        ' decimal separator. For example, "7,5" becomes "7.5", then 7.5, then 7.50
                        ' after formatting. An empty value gives 0, formatted as 0.00.
                        ICMS = Format(Val(RS("ICMSAliqFinalOpeInt").ToString.Trim.Replace(",", ".")), "#0.00")
                        If Val(RS("ICMSReducOpeInt").ToString.Trim.Replace(",", ".")) <> 0 Then
                            ICMSReducOpeInt = Format(Val(RS("ICMSReducOpeInt").ToString.Trim.Replace(",", ".")), "#0.00")
                        Else
                            ' A zero or unparsable reduction is stored as 0 without the #0.00
                            ' formatting.
                            ICMSReducOpeInt = 0
                        End If
                        ICMSAliqOpeInt = Format(Val(RS("ICMSAliqOpeInt").ToString.Trim.Replace(",", ".")), "#0.00")

                    Else
                        ICMS = ""
                    End If
                    RS.Close()

                    ' With Tipo 'F', the federal call takes no UF and returns the PIS and COFINS
                    ' CSTs and rates.
                    SQL = "exec PrTORROREXRecuperaImpostos2 "
                    SQL = SQL & "@Tipo = 'F',"
                    SQL = SQL & "@Produto = " & Funcoes.aspas(CodigoItem) & ","
                    SQL = SQL & "@DataReferencia = " & Funcoes.aspas(Format(DataBase, "yyyy/MM/dd")) & ","
                    SQL = SQL & "@IndAtivProd = " & Funcoes.aspas(IndAtiv)

                    cmd.CommandText = SQL
                    RS = cmd.ExecuteReader
                    If RS.Read Then
                        CSTPis = RS("CSTPisSaida").ToString.Trim
                        CSTCofins = RS("CSTCofinsSaida").ToString.Trim
                        ' The PIS and COFINS rates are kept as the trimmed text returned, without
                        ' the ICMS reformatting.
                        PIS = RS("LRealPISAliq").ToString.Trim
                        COFINS = RS("LRealCOFINSAliq").ToString.Trim
                    Else
                        PIS = ""
                        COFINS = ""
                    End If

                    If TipoItem.Trim.Length = 0 Then Exit Function

                End If

                BuscaDadosProdutosVIEW = True

            End If

        Catch ex1 As OleDb.OleDbException
            ' Each catch rethrows only the message, so callers receive a plain Exception with no
            ' inner exception.
            Throw New Exception(ex1.Message)
        Catch ex2 As Exception
            Throw New Exception(ex2.Message)
        Finally
            ' The connection is closed on every exit path, including the early Exit Function
            ' returns.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function


    ''' <summary>
    ''' Sums all items of the invoice identified by CaixaEntrada, Numero, Serie and CNPJCPFEmitente,
    ''' then writes the sums to that invoice's header row. An invoice with no items gets every total
    ''' set to zero.
    ''' </summary>
    Public Sub ReconstituiNF_SpedSincNF0Externo()

        Try

            If (Me.DB.State = ConnectionState.Closed) Then
                Me.DB.Open()
            End If

            ' The accumulators are strings, round-tripped through CDbl and CStr on each row. For
            ' example, "0" plus 10.5 gives "10.5".
            Dim _BaseICMS As String = "0"
            Dim _ValorICMS As String = "0"
            Dim _BaseICMSSubs As String = "0"
            Dim _ValorICMSSubs As String = "0"
            Dim _TotalProduto As String = "0"
            Dim _ValorFrete As String = "0"
            Dim _ValorSeguro As String = "0"
            Dim _ValorOutras As String = "0"
            Dim _Desconto As String = "0"
            Dim _TotalIPI As String = "0"
            Dim _TotalPIS As String = "0"
            Dim _TotalCOFINS As String = "0"

            Me.SQL = "select * from TORROREXNota1Item "
            Me.SQL = SQL & " where CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            ' Numero goes in as an unquoted number through Val, so a value with no leading digits
            ' becomes 0.
            Me.SQL = SQL & " and Numero  = " & Val(Me.Numero)
            Me.SQL = SQL & " and Serie = " & Funcoes.aspas(Me.Serie)
            Me.SQL = SQL & " and CNPJCPFEmitente = " & Funcoes.aspas(Me.CNPJCPFEmitente)
            Me.cmd.CommandText = Me.SQL

            Me.RS = Me.cmd.ExecuteReader()

            While Me.RS.Read

                ' Each column is converted with Funcoes.MyVal before it is added to its running
                ' total.
                _BaseICMS = CStr(CDbl(_BaseICMS) + Funcoes.MyVal(Me.RS("ValorBaseICMS").ToString))
                _ValorICMS = CStr(CDbl(_ValorICMS) + Funcoes.MyVal(Me.RS("ValorICMS").ToString))

                _BaseICMSSubs = CStr(CDbl(_BaseICMSSubs) + Funcoes.MyVal(Me.RS("ValorBaseICMSSubs").ToString))
                _ValorICMSSubs = CStr(CDbl(_ValorICMSSubs) + Funcoes.MyVal(Me.RS("ValorICMSSubs").ToString))

                _TotalProduto = CStr(CDbl(_TotalProduto) + Funcoes.MyVal(Me.RS("ValTot").ToString))
                _ValorFrete = CStr(CDbl(_ValorFrete) + Funcoes.MyVal(Me.RS("ValorFreteItem").ToString))
                _ValorSeguro = CStr(CDbl(_ValorSeguro) + Funcoes.MyVal(Me.RS("ValorSeguroItem").ToString))
                _ValorOutras = CStr(CDbl(_ValorOutras) + Funcoes.MyVal(Me.RS("ValorOutrasItem").ToString))
                _Desconto = CStr(CDbl(_Desconto) + Funcoes.MyVal(Me.RS("DescontoItem").ToString))

                _TotalIPI = CStr(CDbl(_TotalIPI) + Funcoes.MyVal(Me.RS("ValorIPI").ToString))
                _TotalPIS = CStr(CDbl(_TotalPIS) + Funcoes.MyVal(Me.RS("ValorPIS").ToString))
                _TotalCOFINS = CStr(CDbl(_TotalCOFINS) + Funcoes.MyVal(Me.RS("ValorCOFINS").ToString))

            End While

            Me.RS.Close()

            Me.SQL = " Update TORROREXNota1"
            ' Each total is passed through Funcoes.SQLDecimal before it goes into the SQL text.
            Me.SQL = Me.SQL & " set BaseICMS = " & Funcoes.SQLDecimal(_BaseICMS) & ","
            Me.SQL = Me.SQL & " ValorICMS = " & Funcoes.SQLDecimal(_ValorICMS) & ","
            Me.SQL = Me.SQL & " BaseICMSSubs = " & Funcoes.SQLDecimal(_BaseICMSSubs) & ","
            Me.SQL = Me.SQL & " ValorICMSSubs = " & Funcoes.SQLDecimal(_ValorICMSSubs) & ","
            Me.SQL = Me.SQL & " TotalProduto = " & Funcoes.SQLDecimal(_TotalProduto) & ","
            Me.SQL = Me.SQL & " ValorFrete = " & Funcoes.SQLDecimal(_ValorFrete) & ","
            Me.SQL = Me.SQL & " ValorSeguro = " & Funcoes.SQLDecimal(_ValorSeguro) & ","
            Me.SQL = Me.SQL & " ValorOutras = " & Funcoes.SQLDecimal(_ValorOutras) & ","
            Me.SQL = Me.SQL & " Desconto = " & Funcoes.SQLDecimal(_Desconto) & ","
            Me.SQL = Me.SQL & " TotalIPI = " & Funcoes.SQLDecimal(_TotalIPI) & ","
            Me.SQL = Me.SQL & " TotalPIS = " & Funcoes.SQLDecimal(_TotalPIS) & ","
            Me.SQL = Me.SQL & " TotalCOFINS = " & Funcoes.SQLDecimal(_TotalCOFINS) & ","
            ' Both header totals take the summed item value plus ICMS ST, freight, insurance,
            ' other charges and IPI, less the discount, as the screen's total.
            Dim _ValorTotal As String = CStr(CDbl(_ValorICMSSubs) + CDbl(_TotalProduto) + CDbl(_ValorFrete) + CDbl(_ValorSeguro) + CDbl(_ValorOutras) + CDbl(_TotalIPI) - CDbl(_Desconto))
            ' Worked example: products 100, ICMS ST 10, freight 5, insurance 0, other charges 2,
            ' IPI 3 and discount 8 give 112. The ICMS base, ICMS, PIS and COFINS are not added.
            Me.SQL = Me.SQL & " ValorTotal = " & Funcoes.SQLDecimal(_ValorTotal) & ","
            Me.SQL = Me.SQL & " ValorTotalManual = " & Funcoes.SQLDecimal(_ValorTotal)

            ' The WHERE uses the same four keys as the item query, so the header updated is the
            ' one whose items were summed.
            Me.SQL = Me.SQL & " where CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            Me.SQL = Me.SQL & " and Numero  = " & Val(Me.Numero)
            Me.SQL = Me.SQL & " and Serie = " & Funcoes.aspas(Me.Serie)
            Me.SQL = Me.SQL & " and CNPJCPFEmitente = " & Funcoes.aspas(Me.CNPJCPFEmitente)
            Me.cmd.CommandText = Me.SQL
            ' If no header row matches, nothing is updated and no error is raised.
            Me.cmd.ExecuteNonQuery()

        Catch excDB As OleDb.OleDbException
            ' Database errors and other errors get different message prefixes, but both arrive as
            ' a plain Exception.
            Throw New Exception("Aviso do Banco de Dados: " & excDB.Message)
        Catch exc As Exception
            Throw New Exception("Mensagem do Processamento: " & exc.Message)
        Finally
            If (Me.DB.State = ConnectionState.Open) Then
                Me.DB.Close()
            End If
        End Try

    End Sub

End Class

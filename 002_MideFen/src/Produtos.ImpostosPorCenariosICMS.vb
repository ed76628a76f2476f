#Region "Imports"
Imports System.Data.OleDb
Imports System.Xml
Imports DocumentFormat.OpenXml
Imports TORROREXCripto
#End Region

Partial Public Class Produtos

#Region "RetornaImpostosPorCenariosICMS"
    ''' <summary>
    ''' Works out the ICMS figures for one tax scenario and a pipe-separated list of reference
    ''' products, and hands them back as tables in DTSet. It first reads a scenario row from
    ''' EFDMatrizCenarios. Each field of that row may carry the prefix o., d. or X., and those
    ''' fields are turned into SELECT expressions over EFDMatrizProdutosSefaz for the origin UF
    ''' (#origem) and the destination UF (#destino). The two tables are joined by product into #f. A
    ''' long, order-dependent run of UPDATEs then adjusts #f by UF, operation, protocol, CFOP and
    ''' CST rules, and #f is finally copied into table IMPOSTOS. Every step uses the shared DB
    ''' connection, because the # tables exist only in its session. Failures surface as exceptions
    ''' whose message starts with "007|", "008|", "009|" or "010|", the form RetornaMensagemErro
    ''' decodes.
    ''' </summary>
    Public Function RetornaImpostosPorCenariosICMS(ByVal WSClienteXML As String, ByVal DataReferencia As String, ByVal UFDestino As String, ByVal UFOrigem As String,
                                            ByVal CodigoProduto As String, ByVal Operacao As String,
                                            ByVal EmitRegEsp As String, ByVal EmitAtiv As String, ByVal EmitSNAC As String,
                                            ByVal Destinacao As String, ByVal DestAtiv As String, ByVal DestSNAC As String,
                                            ByVal DestRegEsp As String, ByVal ProdutoImp As String, ByVal Trib4Perc As String,
                                            ByRef DTSet As DataSet) As Boolean

        Dim sSQL As String
        Dim rRS As OleDbDataReader
        Dim IDCenario As String
        Dim pICMS As String
        Dim pRedBC As String
        Dim pFCP As String
        Dim pMVAST As String
        Dim pICMSST As String
        Dim pRedBCST As String
        Dim pFCPST As String
        Dim pICMSUFDest As String
        Dim CSTOrig As String
        Dim CSTDest As String
        Dim cBeneOrig As String
        Dim CSTBenefEspSaida As String
        Dim CFOP As String
        Dim ConsultarProtocolo As String
        Dim pRedBCEfetiva As String
        Dim pAliqICMSEfetiva As String
        Dim Origem As Boolean
        Dim Destino As Boolean
        Dim SNAC As String
        Dim Artigo As String
        Dim EmitRegEspOrig As String

        ' A blank reference date falls back to today as yyyy/MM/dd. That is the same text form
        ' used in every "BETWEEN VigenciaInicio AND VigenciaFinal" test below, where
        ' DataReferencia is compared as a quoted literal.
        If DataReferencia.Trim.Length = 0 Then DataReferencia = Format(Now, "yyyy/MM/dd")

        ' Every scenario value starts as "", so a scenario miss leaves IDCenario empty. That empty
        ' value decides whether the lookup loop below retries, and it is also what the error
        ' handler reports as the scenario id.
        sSQL = ""
        IDCenario = ""
        pICMS = ""
        pRedBC = ""
        pFCP = ""
        pMVAST = ""
        pICMSST = ""
        pRedBCST = ""
        pFCPST = ""
        pICMSUFDest = ""
        CSTOrig = ""
        CSTDest = ""
        cBeneOrig = ""
        CFOP = ""
        ConsultarProtocolo = ""
        pRedBCEfetiva = ""
        pAliqICMSEfetiva = ""
        Artigo = ""
        Origem = False
        Destino = False
        SNAC = ""
        ' The caller's regime is saved before the next line rewrites EmitRegEsp, so the later
        ' regime tests can still see the value that came in.
        EmitRegEspOrig = EmitRegEsp

        ' After this line EmitRegEsp can only be "4" or "0"; for example "2" becomes "0". So the
        ' later tests for regime "1" or "2" can only succeed through EmitRegEspOrig, and a test
        ' for "0" succeeds for any input other than "4".
        If EmitRegEsp <> "4" Then EmitRegEsp = "0"

        Try
            'Verifica Cenário
            DB.ConnectionString = ConnectionStringMYGASGER
            ' The connection must stay open from here until the Finally. Every # table created
            ' below belongs to this connection's session, and every helper command is pointed at
            ' DB so it can see those tables.
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' Runs at most twice. A hit exits at once. On a miss with EmitSNAC "S", the query is
            ' retried with EmitSNAC "N", and SNAC keeps the original "S" so the Simples CST
            ' mapping further down still applies. A second miss, or a first miss with any other
            ' EmitSNAC, throws "008|".
            While True
                sSQL = "SELECT IDCenario,"
                sSQL &= vbLf & " pICMS,"
                sSQL &= vbLf & " pRedBC,"
                sSQL &= vbLf & " pFCP,"
                sSQL &= vbLf & " pMVAST,"
                sSQL &= vbLf & " pICMSST,"
                sSQL &= vbLf & " pRedBCST,"
                sSQL &= vbLf & " pFCPST,"
                sSQL &= vbLf & " pICMSUFDest,"
                sSQL &= vbLf & " CST,"
                sSQL &= vbLf & " CFOP,"
                sSQL &= vbLf & " ConsultarProtocolo,"
                sSQL &= vbLf & " pRedBCEfetiva,"
                sSQL &= vbLf & " pAliqICMSEfetiva"
                sSQL &= vbLf & " FROM EFDMatrizCenarios with (NOLOCK)"
                sSQL &= vbLf & " WHERE"
                ' Values are spliced in as quoted literals, so sSQL holds the exact text that ran,
                ' and that text is what the "007|" handler appends to a database error.
                sSQL += vbLf & " Operacao = " & Funcoes.aspas(Operacao)
                sSQL += vbLf & " AND EmitUF = " & Funcoes.aspas(UFOrigem)
                sSQL += vbLf & " AND EmitRegEsp = " & Funcoes.aspas(EmitRegEsp)
                sSQL += vbLf & " AND EmitAtiv = " & Funcoes.aspas(EmitAtiv)
                sSQL += vbLf & " AND EmitSNAC = " & Funcoes.aspas(EmitSNAC)
                sSQL += vbLf & " AND Destinacao = " & Funcoes.aspas(Destinacao)
                sSQL += vbLf & " AND DestAtiv = " & Funcoes.aspas(DestAtiv)
                sSQL += vbLf & " AND DestUF = " & Funcoes.aspas(UFDestino)
                sSQL += vbLf & " AND DestSNAC = " & Funcoes.aspas(DestSNAC)
                sSQL += vbLf & " AND DestRegEsp = " & Funcoes.aspas(DestRegEsp)
                sSQL += vbLf & " AND ProdutoImp = " & Funcoes.aspas(ProdutoImp)
                sSQL += vbLf & " AND Trib4Perc = " & Funcoes.aspas(Trib4Perc)
                Debug.Print(sSQL & vbNewLine)
                cmd.CommandText = sSQL
                rRS = cmd.ExecuteReader
                ' Only the first matching scenario row is read. Its columns are kept as text
                ' because they are later spliced into SQL as expressions, not used as numbers.
                If rRS.Read Then
                    IDCenario = rRS.Item("IDCenario").ToString.Trim
                    pICMS = rRS.Item("pICMS").ToString.Trim
                    pRedBC = rRS.Item("pRedBC").ToString.Trim
                    pFCP = rRS.Item("pFCP").ToString.Trim
                    pMVAST = rRS.Item("pMVAST").ToString.Trim
                    pICMSST = rRS.Item("pICMSST").ToString.Trim
                    pRedBCST = rRS.Item("pRedBCST").ToString.Trim
                    pFCPST = rRS.Item("pFCPST").ToString.Trim
                    pICMSUFDest = rRS.Item("pICMSUFDest").ToString.Trim
                    CSTOrig = rRS.Item("CST").ToString.Trim
                    ' The cBenef source is derived from the CST source. For example, o.SaidaCSTECF
                    ' gives o.SaidaCSTECF_cBenef. A CST starting with X gives the literal "0"
                    ' instead, which the step near the end turns into an empty cBenef.
                    If Left(CSTOrig.ToString.Trim, 1) = "X" Then
                        cBeneOrig = "0"
                    Else
                        cBeneOrig = CSTOrig & "_cBenef"
                    End If
                    CFOP = rRS.Item("CFOP").ToString.Trim
                    ConsultarProtocolo = rRS.Item("ConsultarProtocolo").ToString.Trim
                    pRedBCEfetiva = rRS.Item("pRedBCEfetiva").ToString.Trim
                    pAliqICMSEfetiva = rRS.Item("pAliqICMSEfetiva").ToString.Trim
                End If
                ' Closed before the next command runs on the same connection.
                rRS.Close()
                ' A non-empty IDCenario is the only way out of the loop other than the "008|"
                ' exception.
                If IDCenario.Trim.Length <> 0 Then Exit While
                If SNAC.Trim.Length = 0 And EmitSNAC = "S" Then
                    SNAC = EmitSNAC
                    EmitSNAC = "N"
                Else
                    Throw New Exception("008|")
                End If
            End While

            ' #p holds the product codes to price. Later queries test it with EXISTS against
            ' EFDMatrizProdutosSefaz, so a code listed twice still yields one row per product.
            sSQL = "create table #p (ProdutoReferencialSPED char(25) NULL)"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            ' Each pipe-separated entry is trimmed and empty ones are skipped. For example, "A|
            ' |B" inserts A and B, and an empty CodigoProduto inserts nothing, which later ends in
            ' "010|".
            For i As Int32 = 0 To CodigoProduto.Split("|"c).Length - 1
                If CodigoProduto.Split("|"c)(i).Trim.Length <> 0 Then
                    sSQL = "insert #p (ProdutoReferencialSPED) values (" & Funcoes.aspas(CodigoProduto.Split("|"c)(i).Trim) & ")"
                    Debug.Print(sSQL & vbNewLine)
                    cmd.CommandText = sSQL
                    cmd.ExecuteNonQuery()
                End If
            Next

            'Se a Matriz for de Regime Especial e a Empresa do Grupo Emitente não for de Regime Especial
            If EmitAtiv = "1" And (EmitRegEsp = "2" Or EmitRegEspOrig = "2") And EmitSNAC = "N" Then
                'Em SP buscar as empresas normais ao inves das empresas de reg esp, quando não for consulta para empresa especial na mesma uf (#94078 e outros)
                If EmitAtiv = "1" And UFOrigem = "SP" And UFDestino = "SP" And DestAtiv = "N" And Destinacao = "3" Then

                    'Devoluções de Bens do Ativo
                    sSQL = "SELECT ArtigoVar "
                    ' Applies to regime "2" in the original input, an EmitAtiv "1" emitter that is
                    ' not Simples, SP to SP, DestAtiv "N" and Destinacao "3". The article number
                    ' is read from the first product found in SP for the reference date.
                    sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
                    sSQL += vbLf & " WHERE s.UF = " & Funcoes.aspas(UFOrigem)
                    sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
                    sSQL += vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto)"
                    Debug.Print(sSQL & vbNewLine)
                    cmd.CommandText = sSQL
                    rRS = cmd.ExecuteReader
                    If rRS.Read Then
                        Artigo = rRS.Item("ArtigoVar").ToString.Trim
                    End If
                    rRS.Close()
                    ' For article 74, CST and pICMS are redirected to the origin RE columns, and
                    ' pRedBC becomes the literal X.0. The X flag logic below then fixes that
                    ' literal at 0 on every row.
                    If Artigo = "74" Then
                        CSTOrig = "o.SaidaCSTRE"
                        pICMS = "o.SaidaICMSAliqECFRE"
                        pRedBC = "X.0"
                    End If
                End If
            End If

            ' The regime "1" counterpart of the block above, for SP to SP with Destinacao "3". It
            ' reads both the RE CST and the article from the first matching product.
            If EmitAtiv = "1" And (EmitRegEsp = "1" Or EmitRegEspOrig = "1") And EmitSNAC = "N" Then
                If UFOrigem = "SP" And UFDestino = "SP" And Destinacao = "3" Then
                    Dim CSTSaidRE As String = ""
                    'Devoluções de Bens do Ativo
                    sSQL = "SELECT SaidaCSTRE, ArtigoVar "
                    sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
                    sSQL += vbLf & " WHERE s.UF = " & Funcoes.aspas(UFOrigem)
                    sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
                    sSQL += vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto)"
                    Debug.Print(sSQL & vbNewLine)
                    cmd.CommandText = sSQL
                    rRS = cmd.ExecuteReader
                    If rRS.Read Then
                        CSTSaidRE = rRS.Item("SaidaCSTRE").ToString.Trim
                        Artigo = rRS.Item("ArtigoVar").ToString.Trim
                    End If
                    rRS.Close()
                    ' The RE columns replace the scenario's CST and aliquot only when the RE CST
                    ' exists, is not 90 and the article is not 74. pRedBC becomes the literal X.0,
                    ' just as above.
                    If CSTSaidRE.Trim.Length <> 0 And CSTSaidRE.Trim <> "90" And Artigo <> "74" Then
                        CSTOrig = "o.SaidaCSTRE"
                        pICMS = "o.SaidaICMSAliqECFRE"
                        pRedBC = "X.0"
                    End If
                End If
            End If

            ' These eight fields must all have a source after the overrides above. If any is
            ' blank, the scenario counts as not configured, and the scenario id travels as the
            ' description after "009|". pMVAST, CFOP, cBenef and the Efetiva fields may stay
            ' blank.
            If pICMS = "" Or pRedBC = "" Or pFCP = "" Or pICMSST = "" Or pRedBCST = "" Or pFCPST = "" Or pICMSUFDest = "" Or CSTOrig = "" Then
                Throw New Exception("009|" & IDCenario)
            End If
            ' A field flagged "S" holds an X literal rather than a column reference. Flagged
            ' fields are written back verbatim into #f near the end, after the adjustments that
            ' could otherwise change them.
            Dim pICMS_Coringa, pRedBC_Coringa, pFCP_Coringa, pMVAST_Coringa, pICMSST_Coringa, pRedBCST_Coringa, pFCPST_Coringa, pICMSUFDest_Coringa, CSTOrig_Coringa, cBeneOrig_Coringa, pRedBCEfetiva_Coringa, pAliqICMSEfetiva_Coringa As String
            pICMS_Coringa = "N"
            pRedBC_Coringa = "N"
            pFCP_Coringa = "N"
            pICMSST_Coringa = "N"
            pRedBCST_Coringa = "N"
            pFCPST_Coringa = "N"
            pICMSUFDest_Coringa = "N"
            pMVAST_Coringa = "N"
            CSTOrig_Coringa = "N"
            cBeneOrig_Coringa = "N"
            pRedBCEfetiva_Coringa = "N"
            pAliqICMSEfetiva_Coringa = "N"
            If Left(pICMS.ToString.Trim, 1) = "X" Then
                pICMS_Coringa = "S"
            End If
            If Left(pRedBC.ToString.Trim, 1) = "X" Then
                pRedBC_Coringa = "S"
            End If
            If Left(pFCP.ToString.Trim, 1) = "X" Then
                pFCP_Coringa = "S"
            End If
            If Left(pICMSST.ToString.Trim, 1) = "X" Then
                pICMSST_Coringa = "S"
            End If
            If Left(pRedBCST.ToString.Trim, 1) = "X" Then
                pRedBCST_Coringa = "S"
            End If
            If Left(pFCPST.ToString.Trim, 1) = "X" Then
                pFCPST_Coringa = "S"
            End If
            If Left(pICMSUFDest.ToString.Trim, 1) = "X" Then
                pICMSUFDest_Coringa = "S"
            End If
            If Left(CSTOrig.ToString.Trim, 1) = "X" Then
                CSTOrig_Coringa = "S"
            End If
            If Left(cBeneOrig.ToString.Trim, 1) = "X" Then
                cBeneOrig_Coringa = "S"
            End If
            If Left(pMVAST.ToString.Trim, 1) = "X" Then
                pMVAST_Coringa = "S"
            End If
            If Left(pRedBCEfetiva.ToString.Trim, 1) = "X" Then
                pRedBCEfetiva_Coringa = "S"
            End If
            If Left(pAliqICMSEfetiva.ToString.Trim, 1) = "X" Then
                pAliqICMSEfetiva_Coringa = "S"
            End If

            ' The *_Sefaz forms point every reference at the alias s of EFDMatrizProdutosSefaz and
            ' drop the X marker. For example, o.SaidaICMSAliq and d.SaidaICMSAliq both become
            ' s.SaidaICMSAliq, and X.12 becomes 12. X.o.Foo becomes X.s.Foo and then s.Foo.
            Dim pICMS_Sefaz, pRedBC_Sefaz, pFCP_Sefaz, pICMSST_Sefaz, pRedBCST_Sefaz, pFCPST_Sefaz, pICMSUFDest_Sefaz, CSTOrig_Sefaz, cBeneOrig_Sefaz, pRedBCEfetiva_Sefaz, pAliqICMSEfetiva_Sefaz, pMVAST_Prot As String
            pICMS_Sefaz = pICMS.Replace("o.", "s.").Replace("d.", "s.").Replace("X.", "")
            pRedBC_Sefaz = pRedBC.Replace("o.", "s.").Replace("d.", "s.").Replace("X.", "")
            pFCP_Sefaz = pFCP.Replace("o.", "s.").Replace("d.", "s.").Replace("X.", "")
            pICMSST_Sefaz = pICMSST.Replace("o.", "s.").Replace("d.", "s.").Replace("X.", "")
            pRedBCST_Sefaz = pRedBCST.Replace("o.", "s.").Replace("d.", "s.").Replace("X.", "")
            pFCPST_Sefaz = pFCPST.Replace("o.", "s.").Replace("d.", "s.").Replace("X.", "")
            pICMSUFDest_Sefaz = pICMSUFDest.Replace("o.", "s.").Replace("d.", "s.").Replace("X.", "")
            CSTOrig_Sefaz = CSTOrig.Replace("o.", "s.").Replace("d.", "s.").Replace("X.", "")
            cBeneOrig_Sefaz = cBeneOrig.Replace("o.", "s.").Replace("d.", "s.").Replace("X.", "")
            pRedBCEfetiva_Sefaz = pRedBCEfetiva.Replace("o.", "s.").Replace("d.", "s.").Replace("X.", "")
            pAliqICMSEfetiva_Sefaz = pAliqICMSEfetiva.Replace("o.", "s.").Replace("d.", "s.").Replace("X.", "")
            ' These two use the imp alias instead, for the protocol UPDATE further down. For
            ' example, o.SaidaCST gives imp.SaidaCST, while a literal such as X.40 gives 40.
            ' Without a protocol, the pMVAST branch strips the imp. prefix again and reads the
            ' column through s.
            pMVAST_Prot = pMVAST.Replace("o.", "imp.").Replace("d.", "imp.").Replace("X.", "")
            CSTBenefEspSaida = CSTOrig.Replace("o.", "imp.").Replace("d.", "imp.").Replace("X.", "")
            ' Only the X. marker is removed here. The o. and d. prefixes are kept so the #f SELECT
            ' can test Mid(...,1,2) to decide whether a field comes from #origem or #destino.
            pICMS = pICMS.Replace("X.", "")
            pRedBC = pRedBC.Replace("X.", "")
            pFCP = pFCP.Replace("X.", "")
            pICMSST = pICMSST.Replace("X.", "")
            pRedBCST = pRedBCST.Replace("X.", "")
            pFCPST = pFCPST.Replace("X.", "")
            pICMSUFDest = pICMSUFDest.Replace("X.", "")
            CSTOrig = CSTOrig.Replace("X.", "")
            cBeneOrig = cBeneOrig.Replace("X.", "")
            pMVAST = pMVAST.Replace("X.", "")
            pRedBCEfetiva = pRedBCEfetiva.Replace("X.", "")
            pAliqICMSEfetiva = pAliqICMSEfetiva.Replace("X.", "")

            'Origem
            sSQL = "create table #origem ("
            ' The rates are decimal(5,2), so they hold at most 999.99, and pMVAST holds up to
            ' 9999.99. CST is three characters wide because the Simples mapping later writes
            ' three-digit codes such as 101 into the same column once it reaches #f.
            sSQL &= vbLf & "Produto          varchar(25),"
            sSQL &= vbLf & "pICMS            decimal(5,2),"
            sSQL &= vbLf & "pRedBC           decimal(5,2),"
            sSQL &= vbLf & "pFCP             decimal(5,2),"
            sSQL &= vbLf & "pMVAST           decimal(6,2),"
            sSQL &= vbLf & "pICMSST          decimal(5,2),"
            sSQL &= vbLf & "pRedBCST         decimal(5,2),"
            sSQL &= vbLf & "pFCPST           decimal(5,2),"
            sSQL &= vbLf & "pICMSUFDest      decimal(5,2),"
            sSQL &= vbLf & "CST              varchar(3),"
            sSQL &= vbLf & "cBenef           varchar(20),"
            sSQL &= vbLf & "AliqInter        decimal(5,2),"
            sSQL &= vbLf & "pRedBCEfetiva    varchar(20),"
            sSQL &= vbLf & "pAliqICMSEfetiva varchar(20),"
            sSQL &= vbLf & "Coringa_SaidaCST varchar(3),"
            sSQL &= vbLf & "Coringa_SaidaCSTECF varchar(3),"
            sSQL &= vbLf & "Coringa_SaidaCSTECF_cBenef varchar(10)"
            sSQL &= vbLf & ")"

            'Destino
            sSQL &= vbLf & ""
            ' SELECT INTO from the still-empty #origem gives #destino identical columns and no
            ' rows, so both tables can be filled with the same column list.
            sSQL &= vbLf & "select * into #destino from #origem with (NOLOCK)"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            'Inclusão de CEST por Lei usando a tabela do consulta de Cenário, deste modo é possível manter a consulta de  NCM
            sSQL = "select Produto,"
            ' #cest keeps CEST and the law reference per product for the origin UF and the
            ' reference date. The law column depends on EmitAtiv "0", "1" or "2". #f later takes
            ' one value per product from it with TOP 1.
            sSQL &= vbLf & " CEST,"
            If EmitAtiv = "0" Then
                sSQL &= vbLf & " Lei =  SaidaLeiICMS0"
            ElseIf EmitAtiv = "1" Then
                sSQL &= vbLf & " Lei = SaidaLeiICMS"
            ElseIf EmitAtiv = "2" Then
                sSQL &= vbLf & " Lei = SaidaLeiICMS2"
            End If

            ' SELECT INTO creates #cest with the columns of this query, so it needs no separate
            ' CREATE TABLE.
            sSQL &= vbLf & " into #cest"
            sSQL += vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
            sSQL += vbLf & " WHERE s.UF = " & Funcoes.aspas(UFOrigem)
            sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
            sSQL += vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto)"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            'Origem
            sSQL = "insert #origem ("
            ' #origem gets one row per requested product that has an origin-UF row valid on the
            ' reference date and a matching inter-UF aliquot row.
            sSQL &= vbLf & "Produto,"
            sSQL &= vbLf & "pICMS,"
            sSQL &= vbLf & "pRedBC,"
            sSQL &= vbLf & "pFCP,"
            sSQL &= vbLf & "pMVAST,"
            sSQL &= vbLf & "pICMSST,"
            sSQL &= vbLf & "pRedBCST,"
            sSQL &= vbLf & "pFCPST,"
            sSQL &= vbLf & "pICMSUFDest,"
            sSQL &= vbLf & "CST,"
            sSQL &= vbLf & "cBenef,"
            sSQL &= vbLf & "AliqInter,"
            sSQL &= vbLf & "pRedBCEfetiva,"
            sSQL &= vbLf & "pAliqICMSEfetiva,"
            sSQL &= vbLf & "Coringa_SaidaCST,"
            sSQL &= vbLf & "Coringa_SaidaCSTECF,"
            sSQL &= vbLf & "Coringa_SaidaCSTECF_cBenef"
            sSQL &= vbLf & ")"
            sSQL &= vbLf & " SELECT "
            sSQL &= vbLf & " Produto             = s.Produto,"
            ' Each value is the scenario field in its Sefaz form. A field like o.SaidaICMSAliq
            ' reads that column from the origin product row, and an X literal such as 12 is stored
            ' as 12 on every product.
            sSQL &= vbLf & " pICMS               = " & pICMS_Sefaz & " ,"
            sSQL &= vbLf & " pRedBC              = " & pRedBC_Sefaz & " ,"
            sSQL &= vbLf & " pFCP                = " & pFCP_Sefaz & " ,"
            '#120665
            sSQL &= vbLf & " pMVAST              = 0,"
            sSQL &= vbLf & " pICMSST             = " & pICMSST_Sefaz & " ,"
            sSQL &= vbLf & " pRedBCST            = " & pRedBCST_Sefaz & " ,"
            sSQL &= vbLf & " pFCPST              = " & pFCPST_Sefaz & " ,"
            sSQL &= vbLf & " pICMSUFDest         = " & pICMSUFDest_Sefaz & " ,"
            sSQL &= vbLf & " CST                 = " & CSTOrig_Sefaz & " ,"
            sSQL &= vbLf & " cBenef               = " & cBeneOrig_Sefaz & " ,"
            ' AliqInter is the inter-UF rate from the row whose UF is the destination and whose
            ' UFOrigem is the product's UF. So in #origem it is the rate from origin to
            ' destination.
            sSQL &= vbLf & " AliqInter           = i.ICMS ,"
            sSQL &= vbLf & " pRedBCEfetiva       = " & pRedBCEfetiva_Sefaz & " ,"
            ' An empty effective-aliquot source becomes an empty string so the SELECT list stays
            ' valid.
            If pAliqICMSEfetiva_Sefaz.Length = 0 Then
                sSQL &= vbLf & " pAliqICMSEfetiva    = '',"
            Else
                sSQL &= vbLf & " pAliqICMSEfetiva    = " & pAliqICMSEfetiva_Sefaz & " ,"
            End If
            ' The three Coringa columns keep the product's own exit CST, ECF CST and ECF cBenef
            ' for the emitter's activity. With EmitAtiv "0" the first two are NULL, so the later
            ' tests on Coringa_SaidaCST match no row.
            If EmitAtiv = "0" Then
                sSQL &= vbLf & "Coringa_SaidaCST = NULL,"
                sSQL &= vbLf & "Coringa_SaidaCSTECF = NULL,"
                sSQL &= vbLf & "Coringa_SaidaCSTECF_cBenef = s.SaidaCSTECF0_cBenef"
            ElseIf EmitAtiv = "1" Then
                sSQL &= vbLf & "Coringa_SaidaCST = s.SaidaCST,"
                sSQL &= vbLf & "Coringa_SaidaCSTECF = s.SaidaCSTECF,"
                sSQL &= vbLf & "Coringa_SaidaCSTECF_cBenef = s.SaidaCSTECF_cBenef"
            ElseIf EmitAtiv = "2" Then
                sSQL &= vbLf & "Coringa_SaidaCST = s.SaidaCST2,"
                sSQL &= vbLf & "Coringa_SaidaCSTECF = s.SaidaCSTECF2,"
                sSQL &= vbLf & "Coringa_SaidaCSTECF_cBenef = s.SaidaCSTECF2_cBenef"
            End If
            sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
            sSQL &= vbLf & " INNER JOIN TORROREXAliquotaICMSInterUF i with (NOLOCK)"
            ' The inner join drops any product whose origin and destination pair has no inter-UF
            ' aliquot row, so such a product can leave #origem empty and end in "010|".
            sSQL += vbLf & " ON ( i.UF = " & Funcoes.aspas(UFDestino)
            sSQL &= vbLf & " AND  i.UFOrigem = s.UF )"
            sSQL += vbLf & " WHERE s.UF" & vbTab & vbTab & "  = " & Funcoes.aspas(UFOrigem)
            sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
            sSQL &= vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto) "
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            'Destino
            sSQL = "insert #destino ("
            ' #destino is filled with the same expressions, evaluated against the destination UF's
            ' product rows.
            sSQL &= vbLf & "Produto,"
            sSQL &= vbLf & "pICMS,"
            sSQL &= vbLf & "pRedBC,"
            sSQL &= vbLf & "pFCP,"
            sSQL &= vbLf & "pMVAST,"
            sSQL &= vbLf & "pICMSST,"
            sSQL &= vbLf & "pRedBCST,"
            sSQL &= vbLf & "pFCPST,"
            sSQL &= vbLf & "pICMSUFDest,"
            sSQL &= vbLf & "CST,"
            sSQL &= vbLf & "cBenef,"
            sSQL &= vbLf & "AliqInter,"
            sSQL &= vbLf & "pRedBCEfetiva,"
            sSQL &= vbLf & "pAliqICMSEfetiva,"
            sSQL &= vbLf & "Coringa_SaidaCST,"
            sSQL &= vbLf & "Coringa_SaidaCSTECF,"
            sSQL &= vbLf & "Coringa_SaidaCSTECF_cBenef"
            sSQL &= vbLf & ")"
            sSQL &= vbLf & " SELECT "
            sSQL &= vbLf & " Produto    = s.Produto,"
            sSQL &= vbLf & " pICMS      = " & pICMS_Sefaz & " ,"
            sSQL &= vbLf & " pRedBC     = " & pRedBC_Sefaz & " ,"
            sSQL &= vbLf & " pFCP       = " & pFCP_Sefaz & " ,"
            sSQL &= vbLf & " pMVAST     = 0,"
            sSQL &= vbLf & " pICMSST    = " & pICMSST_Sefaz & " ,"
            sSQL &= vbLf & " pRedBCST   = " & pRedBCST_Sefaz & " ,"
            sSQL &= vbLf & " pFCPST     = " & pFCPST_Sefaz & " ,"
            sSQL &= vbLf & " pICMSUFDest= " & pICMSUFDest_Sefaz & " ,"
            sSQL &= vbLf & " CST        = " & CSTOrig_Sefaz & " ,"
            sSQL &= vbLf & " cBenef     = " & cBeneOrig_Sefaz & " ,"
            sSQL &= vbLf & " AliqInter  = i.ICMS ,"
            sSQL &= vbLf & " pRedBCEfetiva       = " & pRedBCEfetiva_Sefaz & " ,"
            If pAliqICMSEfetiva_Sefaz.Length = 0 Then
                sSQL &= vbLf & " pAliqICMSEfetiva    = '',"
            Else
                sSQL &= vbLf & " pAliqICMSEfetiva    = " & pAliqICMSEfetiva_Sefaz & ","
            End If
            If EmitAtiv = "0" Then
                sSQL &= vbLf & "Coringa_SaidaCST = NULL,"
                sSQL &= vbLf & "Coringa_SaidaCSTECF = NULL,"
                sSQL &= vbLf & "Coringa_SaidaCSTECF_cBenef = s.SaidaCSTECF0_cBenef"
            ElseIf EmitAtiv = "1" Then
                sSQL &= vbLf & "Coringa_SaidaCST = s.SaidaCST,"
                sSQL &= vbLf & "Coringa_SaidaCSTECF = s.SaidaCSTECF,"
                sSQL &= vbLf & "Coringa_SaidaCSTECF_cBenef = s.SaidaCSTECF_cBenef"
            ElseIf EmitAtiv = "2" Then
                sSQL &= vbLf & "Coringa_SaidaCST = s.SaidaCST2,"
                sSQL &= vbLf & "Coringa_SaidaCSTECF = s.SaidaCSTECF2,"
                sSQL &= vbLf & "Coringa_SaidaCSTECF_cBenef = s.SaidaCSTECF2_cBenef"
            End If
            sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
            sSQL &= vbLf & " INNER JOIN TORROREXAliquotaICMSInterUF i with (NOLOCK)"
            ' The UF roles are swapped here: the aliquot row has UF = UFOrigem and UFOrigem =
            ' UFDestino, so AliqInter in #destino is the rate for the return direction.
            sSQL += vbLf & " ON ( i.UF = " & Funcoes.aspas(UFOrigem)
            sSQL &= vbLf & " AND  i.UFOrigem = s.UF )"
            sSQL += vbLf & " WHERE s.UF" & vbTab & vbTab & "  = " & Funcoes.aspas(UFDestino)
            sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
            sSQL &= vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto) "
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            'Testar Origens
            sSQL = "select Produto from #origem with (NOLOCK)"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            rRS = cmd.ExecuteReader
            ' Read returns True when the table has at least one row. The flag also tells the error
            ' handler which side was missing.
            Origem = rRS.Read
            rRS.Close()

            'Testar Destinos
            sSQL = "select Produto from #destino with (NOLOCK)"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            rRS = cmd.ExecuteReader
            Destino = rRS.Read
            rRS.Close()

            ' Both sides need at least one product row for the reference date, or the request
            ' fails with "010|".
            If Not Origem Or Not Destino Then
                Throw New Exception("010|")
            End If

            ' #f joins #origem and #destino on Produto, so only products present in both UFs reach
            ' the result. For each field, an o. or d. prefix on the scenario source picks that
            ' table's column. Any other source, including an X literal, reads the #origem column.
            sSQL = "SELECT"
            sSQL &= vbLf & " o.Produto,"

            ' For the same UF, pICMS follows its source prefix. For example, d.SaidaICMSAliq
            ' selects d.pICMS.
            If UFOrigem = UFDestino Then
                If Mid(pICMS, 1, 2) = "o." Or Mid(pICMS, 1, 2) = "d." Then
                    sSQL &= vbLf & Mid(pICMS, 1, 2) & "pICMS,"
                    sSQL &= vbLf & "o.AliqInter,"
                Else
                    sSQL &= vbLf & "o.pICMS,"
                    sSQL &= vbLf & "o.AliqInter,"
                End If
            Else
                ' Between different UFs, pICMS stays the product's value only when Trib4Perc is
                ' "S". Otherwise it takes the inter-UF rate AliqInter from #origem.
                If Trib4Perc = "S" Then
                    sSQL &= vbLf & "o.pICMS,"
                    sSQL &= vbLf & "o.AliqInter,"
                Else
                    sSQL &= vbLf & "pICMS = o.AliqInter,"
                    sSQL &= vbLf & "o.AliqInter,"
                End If
            End If

            ' The remaining fields follow one rule: with o. or d. the column comes from that
            ' table, otherwise from o. For example, a pRedBC of X.0 has no such prefix and reads
            ' o.pRedBC, which already holds 0.
            If Mid(pRedBC, 1, 2) = "o." Or Mid(pRedBC, 1, 2) = "d." Then
                sSQL &= vbLf & Mid(pRedBC, 1, 2) & "pRedBC,"
            Else
                sSQL &= vbLf & "o.pRedBC,"
            End If

            If Mid(pFCP, 1, 2) = "o." Or Mid(pFCP, 1, 2) = "d." Then
                sSQL &= vbLf & Mid(pFCP, 1, 2) & "pFCP,"
            Else
                sSQL &= vbLf & "o.pFCP,"
            End If

            If Mid(pMVAST, 1, 2) = "o." Or Mid(pMVAST, 1, 2) = "d." Then
                sSQL &= vbLf & Mid(pMVAST, 1, 2) & "pMVAST,"
            Else
                sSQL &= vbLf & "o.pMVAST,"
            End If

            If Mid(pICMSST, 1, 2) = "o." Or Mid(pICMSST, 1, 2) = "d." Then
                sSQL &= vbLf & Mid(pICMSST, 1, 2) & "pICMSST,"
            Else
                sSQL &= vbLf & "o.pICMSST,"
            End If

            If Mid(pRedBCST, 1, 2) = "o." Or Mid(pRedBCST, 1, 2) = "d." Then
                sSQL &= vbLf & Mid(pRedBCST, 1, 2) & "pRedBCST,"
            Else
                sSQL &= vbLf & "o.pRedBCST,"
            End If

            If Mid(pFCPST, 1, 2) = "o." Or Mid(pFCPST, 1, 2) = "d." Then
                sSQL &= vbLf & Mid(pFCPST, 1, 2) & "pFCPST,"
            Else
                sSQL &= vbLf & "o.pFCPST,"
            End If

            If Mid(pICMSUFDest, 1, 2) = "o." Or Mid(pICMSUFDest, 1, 2) = "d." Then
                sSQL &= vbLf & Mid(pICMSUFDest, 1, 2) & "pICMSUFDest,"
            Else
                sSQL &= vbLf & "o.pICMSUFDest,"
            End If

            If Mid(CSTOrig, 1, 2) = "o." Or Mid(CSTOrig, 1, 2) = "d." Then
                sSQL &= vbLf & Mid(CSTOrig, 1, 2) & "CST,"
            Else
                sSQL &= vbLf & "o.CST,"
            End If

            If Mid(cBeneOrig, 1, 2) = "o." Or Mid(cBeneOrig, 1, 2) = "d." Then
                sSQL &= vbLf & Mid(cBeneOrig, 1, 2) & "cBenef,"
            Else
                sSQL &= vbLf & "o.cBenef,"
            End If

            If Mid(pRedBCEfetiva, 1, 2) = "o." Or Mid(pRedBCEfetiva, 1, 2) = "d." Then
                sSQL &= vbLf & Mid(pRedBCEfetiva, 1, 2) & "pRedBCEfetiva,"
            Else
                sSQL &= vbLf & "o.pRedBCEfetiva,"
            End If

            If Mid(pAliqICMSEfetiva, 1, 2) = "o." Or Mid(pAliqICMSEfetiva, 1, 2) = "d." Then
                sSQL &= vbLf & Mid(pAliqICMSEfetiva, 1, 2) & "pAliqICMSEfetiva,"
            Else
                sSQL &= vbLf & "o.pAliqICMSEfetiva,"
            End If

            ' The scenario's CFOP is stored as one fixed text for every product. An empty CFOP
            ' here is what enables the CST-based CFOP rules further down.
            sSQL += vbLf & " CFOP = " & Funcoes.aspas(CFOP) & ","
            ' Each product takes the first CEST and law it has in #cest. A product missing from
            ' #cest gets NULL for both.
            sSQL &= vbLf & " CEST = (select top 1 CEST from #cest with (NOLOCK) where #cest.Produto = o.Produto),"
            sSQL &= vbLf & " LEI = (select top 1 lei from #cest with (NOLOCK) where #cest.Produto = o.Produto),"

            sSQL &= vbLf & " Coringa_SaidaCST = o.Coringa_SaidaCST,"
            sSQL &= vbLf & " Coringa_SaidaCSTECF = o.Coringa_SaidaCSTECF,"
            sSQL &= vbLf & " Coringa_SaidaCSTECF_cBenef = o.Coringa_SaidaCSTECF_cBenef"
            sSQL &= vbLf & " into #f"
            ' Comma join with the WHERE condition acts as an inner join on Produto.
            sSQL &= vbLf & " from #origem o with (NOLOCK), #destino d with (NOLOCK)"
            sSQL &= vbLf & " where  o.Produto = d.Produto"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            ' zerar alíquota com base nas parametrizações por UF de destino (9316)
            If UFOrigem <> UFDestino Then
                ' For different UFs, pICMS is overwritten from a Sefaz column chosen by EmitAtiv
                ' and by the rate.
                Dim pICMS_Destino As String = ""
                ' With Trib4Perc "S" the Aliq1 column for the emitter's activity is used, whatever
                ' the current rate is.
                If Trib4Perc = "S" Then
                    If EmitAtiv = "0" Then
                        pICMS_Destino = "ICMSReducOpeInterIndAliq1InterEst"
                    ElseIf EmitAtiv = "1" Then
                        pICMS_Destino = "ICMSReducOpeInterVarAliq1InterEst"
                    ElseIf EmitAtiv = "2" Then
                        pICMS_Destino = "ICMSReducOpeInterAtcAliq1InterEst"
                    End If
                Else
                    Dim pICMS_Destino_Valor As String = ""
                    Dim cmd1 As New OleDbCommand
                    cmd1.Connection = DB
                    sSQL = "SELECT pICMS,"
                    sSQL &= vbLf & " AliqInter"
                    sSQL &= vbLf & " FROM #f with (NOLOCK)"
                    cmd1.CommandText = sSQL
                    ' Only the first row of #f is read, and its pICMS decides the column for every
                    ' product.
                    rRS = cmd1.ExecuteReader
                    If rRS.Read Then
                        pICMS_Destino_Valor = rRS.Item("pICMS").ToString.Trim
                    End If
                    rRS.Close()
                    If EmitAtiv = "0" Then
                        ' The rate comes back as text in the current culture, so both 12,00 and
                        ' 12.00 are accepted. For example, EmitAtiv "0" with 7.00 selects the
                        ' Aliq2 column and with 12.00 the Aliq3 column.
                        If pICMS_Destino_Valor = "12,00" Or pICMS_Destino_Valor = "12.00" Then
                            pICMS_Destino = "ICMSReducOpeInterIndAliq3InterEst"
                        ElseIf pICMS_Destino_Valor = "7,00" Or pICMS_Destino_Valor = "7.00" Then
                            pICMS_Destino = "ICMSReducOpeInterIndAliq2InterEst"
                        End If
                    ElseIf EmitAtiv = "1" Then
                        If pICMS_Destino_Valor = "12,00" Or pICMS_Destino_Valor = "12.00" Then
                            pICMS_Destino = "ICMSReducOpeInterVarAliq3InterEst"
                        ElseIf pICMS_Destino_Valor = "7,00" Or pICMS_Destino_Valor = "7.00" Then
                            pICMS_Destino = "ICMSReducOpeInterVarAliq2InterEst"
                        End If
                    ElseIf EmitAtiv = "2" Then
                        If pICMS_Destino_Valor = "12,00" Or pICMS_Destino_Valor = "12.00" Then
                            pICMS_Destino = "ICMSReducOpeInterAtcAliq3InterEst"
                        ElseIf pICMS_Destino_Valor = "7,00" Or pICMS_Destino_Valor = "7.00" Then
                            pICMS_Destino = "ICMSReducOpeInterAtcAliq2InterEst"
                        End If
                    End If
                End If

                ' The aliquot join only requires that an inter-UF row exists for the pair; no
                ' column of alias i is read. Products are matched to #f by Produto.
                sSQL = " UPDATE #F SET"
                sSQL &= vbLf & " pICMS    = s." & pICMS_Destino
                sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
                sSQL &= vbLf & " INNER JOIN TORROREXAliquotaICMSInterUF i with (NOLOCK)"
                sSQL += vbLf & " ON ( i.UF = " & Funcoes.aspas(UFOrigem)
                sSQL &= vbLf & " AND  i.UFOrigem = s.UF )"
                ' The Sefaz row comes from the origin UF when pICMS was sourced from o., and from
                ' the destination UF in every other case.
                If Mid(pICMS, 1, 2) = "o." Then
                    sSQL += vbLf & " WHERE s.UF" & vbTab & vbTab & "  = " & Funcoes.aspas(UFOrigem)
                Else
                    sSQL += vbLf & " WHERE s.UF" & vbTab & vbTab & "  = " & Funcoes.aspas(UFDestino)
                End If
                sSQL &= vbLf & " AND #f.Produto        = s.Produto"
                sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
                sSQL &= vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto) "
                Debug.Print(sSQL & vbNewLine)
                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()
            End If

            ' With a protocol, pMVAST, CST and cBenef are filled product by product from the
            ' protocol tables, and only where a protocol entry matches.
            If ConsultarProtocolo = "S" Then
                Dim pICMSST_Prot As String = ""
                Dim CodigoProd As String = ""
                Dim Alíquota_Interestadual As String = ""
                Dim AlíquotaMVA As String = ""
                Dim rRS_Prot As DataTableReader
                Dim cmd_Prot As New OleDbCommand
                cmd_Prot.Connection = DB
                sSQL = "SELECT pICMSST,"
                sSQL &= vbLf & " Produto,"
                sSQL &= vbLf & " AliqInter,"
                sSQL &= vbLf & " pMVAST"
                sSQL &= vbLf & " FROM #f with (NOLOCK)"
                cmd_Prot.CommandText = sSQL
                ' #f is copied into memory first, so no reader on it is still open while the
                ' per-product UPDATEs below run on the same connection.
                Dim dtProt As New DataTable
                Using rRS_ProtDB As OleDbDataReader = cmd_Prot.ExecuteReader
                    dtProt.Load(rRS_ProtDB)
                End Using
                rRS_Prot = dtProt.CreateDataReader
                ' The scenario's pMVAST source is kept aside and restored on each pass, so a
                ' column chosen for one product does not carry into the next.
                Dim pMVAST_ProtBase As String = pMVAST_Prot
                Do While rRS_Prot.Read
                    CodigoProd = rRS_Prot.Item("Produto").ToString.Trim
                    Alíquota_Interestadual = rRS_Prot.Item("AliqInter").ToString.Trim
                    AlíquotaMVA = rRS_Prot.Item("pICMSST").ToString.Trim
                    pMVAST_Prot = pMVAST_ProtBase
                    ' Only when the scenario gives no pMVAST source is a column chosen here. With
                    ' Trib4Perc "S" the choice depends only on EmitAtiv.
                    If pMVAST_Prot.Trim.Length = 0 Then
                        If Trib4Perc = "S" Then
                            If EmitAtiv = "0" Then
                                pMVAST_Prot = "IVAAjustadoImpInterEst"
                                pICMSST_Prot = "ICMSReducOpeInterIndAliq1InterEst"
                            ElseIf EmitAtiv = "1" Then
                                pMVAST_Prot = "IVAAjustadoImpVarInterEst"
                                pICMSST_Prot = "ICMSReducOpeInterVarAliq1InterEst"
                            ElseIf EmitAtiv = "2" Then
                                pMVAST_Prot = "IVAAjustadoImpAtcInterEst"
                                pICMSST_Prot = "ICMSReducOpeInterAtcrAliq1InterEst"
                            End If
                        Else
                            If EmitAtiv = "0" Then
                                ' The product's pICMSST and AliqInter are compared as whole
                                ' numbers via CInt under the current culture. For example, 18
                                ' against 12, with the rate text 12.00, picks the adjusted column
                                ' for 12 percent. If pICMSST is not above the rate, the
                                ' internal-operation column is used.
                                If CInt(AlíquotaMVA) > CInt(Alíquota_Interestadual) Then
                                    If Alíquota_Interestadual = "12,00" Or Alíquota_Interestadual = "12.00" Then
                                        pMVAST_Prot = "IVAAjustadoInterEst"
                                    ElseIf Alíquota_Interestadual = "7,00" Or Alíquota_Interestadual = "7.00" Then
                                        pMVAST_Prot = "IVAAjustado7InterEst"
                                    End If
                                ElseIf CInt(AlíquotaMVA) <= CInt(Alíquota_Interestadual) Then
                                    pMVAST_Prot = "IVAOpeIntInterEsp"
                                End If
                            ElseIf EmitAtiv = "1" Then
                                If CInt(AlíquotaMVA) > CInt(Alíquota_Interestadual) Then
                                    If Alíquota_Interestadual = "12,00" Or Alíquota_Interestadual = "12.00" Then
                                        pMVAST_Prot = "IVAAjustadoVarInterEst"
                                    ElseIf Alíquota_Interestadual = "7,00" Or Alíquota_Interestadual = "7.00" Then
                                        pMVAST_Prot = "IVAAjustadoVar7InterEst"
                                    End If
                                ElseIf CInt(AlíquotaMVA) <= CInt(Alíquota_Interestadual) Then
                                    pMVAST_Prot = "IVAOpeIntVarInterEst"
                                End If
                            ElseIf EmitAtiv = "2" Then
                                If CInt(AlíquotaMVA) > CInt(Alíquota_Interestadual) Then
                                    If Alíquota_Interestadual = "12,00" Or Alíquota_Interestadual = "12.00" Then
                                        pMVAST_Prot = "IVAAjustadoAtcInterEst"
                                    ElseIf Alíquota_Interestadual = "7,00" Or Alíquota_Interestadual = "7.00" Then
                                        pMVAST_Prot = "IVAAjustadoAtc7InterEst"
                                    End If
                                ElseIf CInt(AlíquotaMVA) <= CInt(Alíquota_Interestadual) Then
                                    pMVAST_Prot = "IVAOpeIntAtcInterEst"
                                End If
                            End If
                        End If
                    End If
                    ' The chosen pMVAST is spliced in without an alias, whether it is a bare
                    ' column name or an imp.-prefixed one.
                    sSQL = "update #f SET"
                    sSQL &= vbLf & " pMVAST = " & pMVAST_Prot & ","
                    ' CST takes the scenario's CST source read through imp. A literal CST such as
                    ' X.40, already reduced to 40, is written as is.
                    sSQL &= vbLf & " CST    = " & CSTBenefEspSaida & ","
                    If EmitAtiv = "0" Then
                        sSQL &= vbLf & " cBenef = imp.SaidaCST0InterEst_cBenef"
                    ElseIf EmitAtiv = "1" Then
                        sSQL &= vbLf & " cBenef = imp.SaidaCSTInterEst_cBenef"
                    ElseIf EmitAtiv = "2" Then
                        sSQL &= vbLf & " cBenef = imp.SaidaCST2InterEst_cBenef"
                    End If
                    sSQL &= vbLf & " FROM EFDMatrizProtocolosProdutosUF imp with (NOLOCK)"
                    sSQL &= vbLf & " INNER JOIN EFDMatrizProtocolosUF pu with (NOLOCK)"
                    sSQL &= vbLf & " ON ( pu.Protocolo       = imp.Protocolo"
                    sSQL &= vbLf & " AND pu.VigenciaInicio   = imp.VigenciaInicio"
                    sSQL &= vbLf & " AND pu.UFOrigem         = imp.UFOrigem"
                    sSQL &= vbLf & " AND pu.UFDestino" & vbTab & vbTab & "= imp.UFDestino"
                    sSQL &= vbLf & " AND pu.VigenciaInicioUF = imp.VigenciaInicioUF )"
                    sSQL &= vbLf & " INNER JOIN EFDMatrizProtocolosProdutos pp with (NOLOCK)"
                    sSQL &= vbLf & " ON" & vbTab & "( pp.Protocolo" & vbTab & vbTab & "= imp.Protocolo"
                    sSQL &= vbLf & " AND  pp.VigenciaInicio" & vbTab & "= imp.VigenciaInicio"
                    sSQL &= vbLf & " AND  pp.Produto" & vbTab & vbTab & "    = imp.Produto"
                    sSQL &= vbLf & " AND  pp.UFOrigem        = imp.UFOrigem"
                    sSQL &= vbLf & " AND  pp.UFDestino" & vbTab & vbTab & "= imp.UFDestino"
                    sSQL &= vbLf & " AND  pp.VigenciaInicioProduto = imp.VigenciaInicioProduto )"
                    sSQL &= vbLf & " INNER JOIN EFDMatrizProtocolos p with (NOLOCK)"
                    sSQL &= vbLf & " ON" & vbTab & "( p.Protocolo   = imp.Protocolo"
                    sSQL &= vbLf & " AND  p.VigenciaInicio" & vbTab & "= imp.VigenciaInicio )"

                    ' The date must fall inside all three validity windows: the UF rule, the
                    ' protocol and the product. A product without such an entry keeps its #f
                    ' values.
                    sSQL += vbLf & " WHERE " & Funcoes.aspas(DataReferencia) & " BETWEEN" & vbTab & "imp.VigenciaInicioUF AND pu.VigenciaFinalUF"
                    sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN imp.VigenciaInicio AND p.VigenciaFinal"
                    sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN imp.VigenciaInicioProduto AND pp.VigenciaFinalProduto"
                    sSQL += vbLf & " AND" & vbTab & "imp.UFOrigem" & vbTab & "= " & Funcoes.aspas(UFOrigem)
                    sSQL += vbLf & " AND" & vbTab & "imp.UFDestino" & vbTab & "= " & Funcoes.aspas(UFDestino)
                    ' The join to #f plus the fixed CodigoProd limits each pass to the current
                    ' product.
                    sSQL &= vbLf & " and imp.Produto = #f.Produto "
                    sSQL += vbLf & " and #f.Produto = " & Funcoes.aspas(CodigoProd)
                    ' Only protocol UF rows flagged for the emitter's activity apply: Ind for "0",
                    ' Var for "1" and Atc for "2".
                    If EmitAtiv = "0" Then
                        sSQL &= vbLf & " and pu.Ind = 'S'"
                    ElseIf EmitAtiv = "2" Then
                        sSQL &= vbLf & " and pu.Atc = 'S'"
                    ElseIf EmitAtiv = "1" Then
                        sSQL &= vbLf & " and pu.Var = 'S'"
                    End If

                    Debug.Print(sSQL & vbNewLine)
                    cmd.CommandText = sSQL
                    cmd.ExecuteNonQuery()
                Loop
                ' Closes the in-memory reader over the copied #f rows.
                rRS_Prot.Close()

            Else
                'Mva de Contingência, de Estoque e Coringa de Prot.Mec
                If Mid(pMVAST_Prot, 1, 2) = "s." Or Mid(pMVAST_Prot, 1, 2) = "d." Or Mid(pMVAST_Prot, 1, 4) = "imp." Then
                    ' With no protocol lookup, a pMVAST that names a column (its o. or d. prefix
                    ' became imp. above) is read from the destination UF's Sefaz row for each
                    ' product.
                    sSQL = "update #f SET"
                    sSQL &= vbLf & " pMVAST = s." & pMVAST_Prot.Replace("o.", "").Replace("d.", "").Replace("imp.", "")
                    sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
                    sSQL += vbLf & " WHERE s.UF" & vbTab & vbTab & "     = " & Funcoes.aspas(UFDestino)
                    sSQL &= vbLf & " AND #f.Produto       = s.Produto"
                    sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
                    sSQL &= vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto) "
                    Debug.Print(sSQL & vbNewLine)
                    cmd.CommandText = sSQL
                    cmd.ExecuteNonQuery()

                    ' #origem and #destino get the same destination-UF value, so IDA and VOLTA
                    ' carry the pMVAST used in IMPOSTOS.
                    sSQL = "update #origem SET"
                    sSQL &= vbLf & " pMVAST = s." & pMVAST_Prot.Replace("o.", "").Replace("d.", "").Replace("imp.", "")
                    sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
                    sSQL += vbLf & " WHERE s.UF" & vbTab & vbTab & "     = " & Funcoes.aspas(UFDestino)
                    sSQL &= vbLf & " AND #origem.Produto       = s.Produto"
                    sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
                    sSQL &= vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto) "
                    Debug.Print(sSQL & vbNewLine)
                    cmd.CommandText = sSQL
                    cmd.ExecuteNonQuery()

                    sSQL = "update #destino SET"
                    sSQL &= vbLf & " pMVAST = s." & pMVAST_Prot.Replace("o.", "").Replace("d.", "").Replace("imp.", "")
                    sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
                    sSQL += vbLf & " WHERE s.UF" & vbTab & vbTab & "     = " & Funcoes.aspas(UFDestino)
                    sSQL &= vbLf & " AND #destino.Produto       = s.Produto"
                    sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
                    sSQL &= vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto) "
                    Debug.Print(sSQL & vbNewLine)
                    cmd.CommandText = sSQL
                    cmd.ExecuteNonQuery()
                Else
                    ' Otherwise pMVAST is taken as a literal and set on every row of all three
                    ' tables. For example, X.40 had already become 40.
                    sSQL = "update #f SET"
                    sSQL &= vbLf & " pMVAST = " & pMVAST_Prot.Replace("X.", "")
                    Debug.Print(sSQL & vbNewLine)
                    cmd.CommandText = sSQL
                    cmd.ExecuteNonQuery()

                    sSQL = "update #origem SET"
                    sSQL &= vbLf & " pMVAST = " & pMVAST_Prot.Replace("X.", "")
                    Debug.Print(sSQL & vbNewLine)
                    cmd.CommandText = sSQL
                    cmd.ExecuteNonQuery()

                    sSQL = "update #destino SET"
                    sSQL &= vbLf & " pMVAST = " & pMVAST_Prot.Replace("X.", "")
                    Debug.Print(sSQL & vbNewLine)
                    cmd.CommandText = sSQL
                    cmd.ExecuteNonQuery()

                End If
            End If

            'Aliquota Final Ou Índice final Profix (ICMSUFDEST)
            Dim CalcAliqFinalOpeI As String = pICMSUFDest.Replace("o.", "").Replace("d.", "").Replace("X.", "")
            ' This applies only when the scenario's pICMSUFDest source, stripped of its prefix, is
            ' ICMSAliqFinalOpeInt. AL takes the final rate as is, and every other destination
            ' subtracts the FCP part.
            If CalcAliqFinalOpeI = "ICMSAliqFinalOpeInt" Then
                If UFDestino = "AL" Then
                    sSQL = " UPDATE #f SET"
                    sSQL &= vbLf & " pICMSUFDest = s.ICMSAliqFinalOpeInt "
                    sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
                    sSQL += vbLf & " WHERE s.UF" & vbTab & vbTab & "     = " & Funcoes.aspas(UFDestino)
                    sSQL &= vbLf & " AND #f.Produto       = s.Produto"
                    sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
                    sSQL &= vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto) "
                    Debug.Print(sSQL & vbNewLine)
                    cmd.CommandText = sSQL
                    cmd.ExecuteNonQuery()
                Else
                    sSQL = " UPDATE #f SET"
                    ' For example, a final internal rate of 20 with 2 of FCP gives pICMSUFDest 18.
                    sSQL &= vbLf & " pICMSUFDest = s.ICMSAliqFinalOpeInt - s.ICMSAliqOpeIntFCP"
                    sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
                    sSQL += vbLf & " WHERE s.UF" & vbTab & vbTab & "     = " & Funcoes.aspas(UFDestino)
                    sSQL &= vbLf & " AND #f.Produto       = s.Produto"
                    sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
                    sSQL &= vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto) "
                    Debug.Print(sSQL & vbNewLine)
                    cmd.CommandText = sSQL
                    cmd.ExecuteNonQuery()
                End If
            End If

            'RS
            If UFOrigem = "RS" Then
                ' A separate command on DB reads #f, so cmd keeps its last statement text for
                ' error reporting.
                Dim cmd_RS As New OleDbCommand
                Dim CSTRS As String = ""
                cmd_RS.Connection = DB
                sSQL = "SELECT CST FROM #f with (NOLOCK)"
                cmd_RS.CommandText = sSQL
                rRS = cmd_RS.ExecuteReader
                If rRS.Read Then
                    CSTRS = rRS.Item("CST").ToString.Trim
                End If
                rRS.Close()
                ' Only the first row's CST is checked. When it is 90, every row gets the fixed
                ' cBenef code.
                If CSTRS = "90" Then
                    sSQL = " UPDATE #f SET"
                    sSQL &= vbLf & " cBenef = 'RS052999'"
                    cmd_RS.CommandText = sSQL
                    cmd_RS.ExecuteNonQuery()
                End If
            End If

            'DF Devolução de Venda
            If UFOrigem = "DF" And UFDestino = "DF" And Operacao = "6" Then
                ' DF to DF with Operacao "6" sets the fixed cBenef code on every row of #f,
                ' whatever the CST.
                Dim cmd_DF As New OleDbCommand
                Dim CSTDF As String = ""
                cmd_DF.Connection = DB
                sSQL = " UPDATE #f SET"
                sSQL &= vbLf & " cBenef = 'DF890000'"
                cmd_DF.CommandText = sSQL
                cmd_DF.ExecuteNonQuery()
            End If

            'GO
            If UFOrigem = "GO" And UFDestino = "GO" And Operacao = "4" Then
                ' GO to GO with Operacao "4" sets the fixed cBenef text on every row of #f.
                Dim cmd_GO As New OleDbCommand
                Dim CSTGO As String = ""
                cmd_GO.Connection = DB
                sSQL = " UPDATE #f SET"
                sSQL &= vbLf & " cBenef = 'SEM CBENEF'"
                cmd_GO.CommandText = sSQL
                cmd_GO.ExecuteNonQuery()
            End If

            ' pICMSST and pRedBCST are forced to 0 for CST 00, 20, 40, 41, 50, 51 and 60. Any
            ' other CST, such as 10, 30, 70 or 90, keeps its value.
            sSQL = vbLf & " UPDATE #f"
            sSQL &= vbLf & " SET  pICMSST = CASE"
            sSQL &= vbLf & " WHEN CST = '00' then '0'"
            sSQL &= vbLf & " WHEN CST = '20' then '0'"
            sSQL &= vbLf & " WHEN CST = '40' then '0'"
            sSQL &= vbLf & " WHEN CST = '41' then '0'"
            sSQL &= vbLf & " WHEN CST = '50' then '0'"
            sSQL &= vbLf & " WHEN CST = '51' then '0'"
            sSQL &= vbLf & " WHEN CST = '60' then '0'"
            sSQL &= vbLf & " ELSE pICMSST"
            sSQL &= vbLf & " END"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            sSQL = vbLf & " UPDATE #f"
            sSQL &= vbLf & " SET  pRedBCST = CASE"
            sSQL &= vbLf & " WHEN CST = '00' then '0'"
            sSQL &= vbLf & " WHEN CST = '20' then '0'"
            sSQL &= vbLf & " WHEN CST = '40' then '0'"
            sSQL &= vbLf & " WHEN CST = '41' then '0'"
            sSQL &= vbLf & " WHEN CST = '50' then '0'"
            sSQL &= vbLf & " WHEN CST = '51' then '0'"
            sSQL &= vbLf & " WHEN CST = '60' then '0'"
            sSQL &= vbLf & " ELSE pRedBCST"
            sSQL &= vbLf & " END"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            ' pFCPST survives only for CST 10, 30 and 70. A NULL CST makes the WHEN unknown, so
            ' the ELSE keeps pFCPST.
            sSQL = vbLf & " UPDATE #f"
            sSQL &= vbLf & " SET  pFCPST = CASE "
            sSQL &= vbLf & " WHEN CST <> '10' AND CST <> '30' AND CST <> '70' then '0'"
            sSQL &= vbLf & " ELSE pFCPST"
            sSQL &= vbLf & " END"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            ' CFOP was created in #f by SELECT INTO from the scenario's CFOP literal, so its width
            ' followed that text. Widening it lets the pipe-separated lists below fit; the longest
            ' here is 74 characters.
            sSQL = vbLf & "alter table #f alter column CFOP varchar(100) NULL"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            'CST Benef de Saída conforme cenário
            If EmitAtiv <> "0" Then
                ' These nested tests must all hold for PE to PE. The emitter must be activity "1"
                ' or "2", the receiver Simples, Operacao "1", "3" or "6", DestAtiv "A" or "V", and
                ' Destinacao "1", "3" or "4". An emitter that is not Simples must also have
                ' matched without the SNAC fallback.
                If UFDestino = "PE" And UFOrigem = "PE" Then
                    If DestSNAC = "S" Then
                        If EmitAtiv = "1" Or EmitAtiv = "2" Then
                            If Operacao = "1" Or Operacao = "3" Or Operacao = "6" Then
                                If DestAtiv = "A" Or DestAtiv = "V" Then
                                    If Destinacao = "1" Or Destinacao = "3" Or Destinacao = "4" Then
                                        If EmitSNAC = "N" And SNAC.Trim.Length = 0 Then
                                            ' The article column follows the emitter activity, and
                                            ' only the first product row is read.
                                            sSQL = vbLf & "SELECT "
                                            If EmitAtiv = "1" Then
                                                sSQL &= vbLf & "ArtigoVar "
                                            ElseIf EmitAtiv = "2" Then
                                                sSQL &= vbLf & "ArtigoAtc "
                                            End If
                                            sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
                                            sSQL += vbLf & " WHERE s.UF = " & Funcoes.aspas(UFOrigem)
                                            sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
                                            sSQL += vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto)"
                                            Debug.Print(sSQL & vbNewLine)
                                            cmd.CommandText = sSQL
                                            rRS = cmd.ExecuteReader
                                            If rRS.Read Then
                                                If EmitAtiv = "1" Then
                                                    Artigo = rRS.Item("ArtigoVar").ToString.Trim
                                                ElseIf EmitAtiv = "2" Then
                                                    Artigo = rRS.Item("ArtigoAtc").ToString.Trim
                                                End If
                                                rRS.Close()
                                                ' For article 46303, CST, effective reduction, pICMS
                                                ' and LEI are replaced by the special-benefit exit
                                                ' columns. EmitAtiv "1" uses the columns with suffix
                                                ' 2, and "2" uses those without.
                                                If Artigo = "46303" Then
                                                    sSQL = "UPDATE #f SET "
                                                    If EmitAtiv = "1" Then
                                                        sSQL &= "CST              = s.CSTBenefEspSaida2, "
                                                        sSQL &= "pRedBCEfetiva    = s.SaidaICMSAliqReducaoBenefEsp2, "
                                                        sSQL &= "pICMS            = s.AliqBenefEspSaida2, "
                                                        sSQL &= "LEI              = s.LeiBenefEspSaida2 "
                                                    ElseIf EmitAtiv = "2" Then
                                                        sSQL &= "CST              = s.CSTBenefEspSaida, "
                                                        sSQL &= "pRedBCEfetiva    = s.SaidaICMSAliqReducaoBenefEsp, "
                                                        sSQL &= "pICMS            = s.AliqBenefEspSaida, "
                                                        sSQL &= "LEI              = s.LeiBenefEspSaida"
                                                    End If

                                                    sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
                                                    sSQL += vbLf & " WHERE s.UF = " & Funcoes.aspas(UFOrigem)
                                                    sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
                                                    sSQL += vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto)"
                                                    Debug.Print(sSQL & vbNewLine)
                                                    cmd.CommandText = sSQL
                                                    cmd.ExecuteNonQuery()
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            '**************************************************
            'Tratativas adicionais - Passo 3 do web
            '**************************************************
            If CFOP.Trim.Length = 0 Then
                'CFOP para Rural: Click Vendas Varejo Pessoa Física a Não Contribuinte
                If EmitAtiv = "0" Then
                    ' These rules derive CFOP from the CST only when the scenario gave none. The
                    ' branches split on EmitAtiv "0" or not, on the same UF or not, and on
                    ' Operacao. They run before the Simples remapping below, which turns these
                    ' two-digit CSTs into three-digit codes that no WHEN here would match.
                    If UFOrigem.ToString = UFDestino.ToString Then
                        If Operacao = "1" Then
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE"
                            ' A CASE without ELSE sets CFOP to NULL for a CST it does not list,
                            ' for example 90 under Operacao "1".
                            sSQL &= vbLf & " WHEN CST = '10' then '5401|5402|5651|5652|5653'"
                            sSQL &= vbLf & " WHEN CST = '60' then '5401|5402|5651|5652|5653|5949' "
                            sSQL &= vbLf & " WHEN CST = '70' then '5401|5402|5651|5652|5653'"
                            sSQL &= vbLf & " WHEN CST = '00' then '5101|5103|5105|5111|5113|5116|5118|5122|5124|5125|5651|5652|5653|5949'"
                            sSQL &= vbLf & " WHEN CST = '20' then '5101|5103|5105|5111|5113|5116|5118|5122|5124|5125|5651|5652|5653|5949'"
                            sSQL &= vbLf & " WHEN CST = '30' then '5101|5103|5105|5111|5113|5116|5118|5122|5124|5125|5651|5652|5653|5949'"
                            sSQL &= vbLf & " WHEN CST = '40' then '5101|5103|5105|5111|5113|5116|5118|5122|5124|5125|5651|5652|5653|5949'"
                            sSQL &= vbLf & " WHEN CST = '41' then '5101|5103|5105|5111|5113|5116|5118|5122|5124|5125|5651|5652|5653|5949'"
                            sSQL &= vbLf & " WHEN CST = '50' then '5101|5103|5105|5111|5113|5116|5118|5122|5124|5125|5651|5652|5653|5949'"
                            sSQL &= vbLf & " WHEN CST = '51' then '5101|5103|5105|5111|5113|5116|5118|5122|5124|5125|5651|5652|5653|5949'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            Debug.Print(sSQL & vbNewLine)
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "2" Then 'click
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE "
                            sSQL &= vbLf & " WHEN CST = '10' then '5414'"
                            sSQL &= vbLf & " WHEN CST = '60' then '5414'"
                            sSQL &= vbLf & " WHEN CST = '70' then '5414'"
                            sSQL &= vbLf & " WHEN CST = '00' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '20' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '30' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '40' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '41' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '50' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '51' then '5949'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "3" Then 'click
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE"
                            sSQL &= vbLf & " WHEN CST = '10' then '5408'"
                            sSQL &= vbLf & " WHEN CST = '60' then '5408'"
                            sSQL &= vbLf & " WHEN CST = '70' then '5408'"
                            sSQL &= vbLf & " WHEN CST = '00' then '5151|5155'"
                            sSQL &= vbLf & " WHEN CST = '20' then '5151|5155'"
                            sSQL &= vbLf & " WHEN CST = '30' then '5151|5155'"
                            sSQL &= vbLf & " WHEN CST = '40' then '5151|5155'"
                            sSQL &= vbLf & " WHEN CST = '41' then '5151|5155'"
                            sSQL &= vbLf & " WHEN CST = '50' then '5151|5155'"
                            sSQL &= vbLf & " WHEN CST = '51' then '5151|5155'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "4" Then 'click
                            ' Operacoes "4", "5" and "6" set one fixed CFOP for every row,
                            ' whatever the CST.
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = '5927'"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "5" Then 'click
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET CFOP = '5910'"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "6" Then 'click
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET CFOP = '5103'"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "7" Then
                            ' Operacao "7" is the only branch here that lists CST 90.
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE"
                            sSQL &= vbLf & " WHEN CST = '00' then '5904'"
                            sSQL &= vbLf & " WHEN CST = '20' then '5904'"
                            sSQL &= vbLf & " WHEN CST = '40' then '5904'"
                            sSQL &= vbLf & " WHEN CST = '41' then '5904'"
                            sSQL &= vbLf & " WHEN CST = '50' then '5904'"
                            sSQL &= vbLf & " WHEN CST = '51' then '5904'"
                            sSQL &= vbLf & " WHEN CST = '90' then '5904'"
                            sSQL &= vbLf & " WHEN CST = '10' then '5415'"
                            sSQL &= vbLf & " WHEN CST = '30' then '5415'"
                            sSQL &= vbLf & " WHEN CST = '60' then '5415'"
                            sSQL &= vbLf & " WHEN CST = '70' then '5415'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        End If

                    Else

                        ' These interstate branches use the 6xxx codes.
                        If Operacao = "1" Then
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE"
                            sSQL &= vbLf & " WHEN CST = '10' then '6401|6402|6651|6652|6653'"
                            sSQL &= vbLf & " WHEN CST = '60' then '6401|6402|6651|6652|6653|6949'"
                            sSQL &= vbLf & " WHEN CST = '70' then '6401|6402|6651|6652|6653'"
                            ' UFDestino is compared as a literal inside the SQL. For AM, AP, RO,
                            ' RR or AC, the first WHEN for a CST matches and its list, which adds
                            ' 6109, wins over the next WHEN for the same CST.
                            sSQL += vbLf & " WHEN CST = '00' AND (" & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC') then '6109|6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL &= vbLf & " WHEN CST = '00' then '6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL += vbLf & " WHEN CST = '20' AND (" & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC') then '6109|6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL &= vbLf & " WHEN CST = '20' then '6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL += vbLf & " WHEN CST = '30' AND (" & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC') then '6109|6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL &= vbLf & " WHEN CST = '30' then '6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL += vbLf & " WHEN CST = '40' AND (" & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC') then '6109|6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL &= vbLf & " WHEN CST = '40' then '6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL += vbLf & " WHEN CST = '41' AND (" & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC') then '6109|6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL &= vbLf & " WHEN CST = '41' then '6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL += vbLf & " WHEN CST = '50' AND (" & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC') then '6109|6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL &= vbLf & " WHEN CST = '50' then '6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL += vbLf & " WHEN CST = '51' AND (" & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC') then '6109|6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL &= vbLf & " WHEN CST = '51' then '6101|6103|6105|6111|6113|6116|6118|6122|6124|6125|6651|6652|6653|6949'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "2" Then 'click
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE "
                            sSQL &= vbLf & " WHEN CST = '10' then '6414'"
                            sSQL &= vbLf & " WHEN CST = '60' then '6414'"
                            sSQL &= vbLf & " WHEN CST = '70' then '6414'"
                            sSQL &= vbLf & " WHEN CST = '00' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '20' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '30' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '40' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '41' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '50' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '51' then '6949'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "3" Then 'Alterado em 12/06/2015
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE "
                            ' WHEN clauses match in order. Destinacao "3" gives 6557 and "4" gives
                            ' 6552 for the listed CSTs; any other Destinacao falls through to the
                            ' CST-only clauses.
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '10' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '60' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '70' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '00' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '20' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '30' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '40' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '41' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '50' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '51' then '6557'"

                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '10' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '60' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '70' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '00' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '20' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '30' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '40' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '41' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '50' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '51' then '6552'"

                            sSQL &= vbLf & " WHEN CST = '10' then '6408'"
                            sSQL &= vbLf & " WHEN CST = '60' then '6408'"
                            sSQL &= vbLf & " WHEN CST = '70' then '6408'"
                            sSQL &= vbLf & " WHEN CST = '00' then '6151|6155'"
                            sSQL &= vbLf & " WHEN CST = '20' then '6151|6155'"
                            sSQL &= vbLf & " WHEN CST = '30' then '6151|6155'"
                            sSQL &= vbLf & " WHEN CST = '40' then '6151|6155'"
                            sSQL &= vbLf & " WHEN CST = '41' then '6151|6155'"
                            sSQL &= vbLf & " WHEN CST = '50' then '6151|6155'"
                            sSQL &= vbLf & " WHEN CST = '51' then '6151|6155'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "5" Then 'click
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET CFOP = '6910'"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "6" Then 'click
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET CFOP = '6103'"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "7" Then
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE"
                            sSQL &= vbLf & " WHEN CST = '00' then 6904"
                            sSQL &= vbLf & " WHEN CST = '20' then 6904"
                            sSQL &= vbLf & " WHEN CST = '40' then 6904"
                            sSQL &= vbLf & " WHEN CST = '41' then 6904"
                            sSQL &= vbLf & " WHEN CST = '50' then 6904"
                            sSQL &= vbLf & " WHEN CST = '51' then 6904"
                            sSQL &= vbLf & " WHEN CST = '90' then 6904"
                            sSQL &= vbLf & " WHEN CST = '10' then 6415"
                            sSQL &= vbLf & " WHEN CST = '30' then 6415"
                            sSQL &= vbLf & " WHEN CST = '60' then 6415"
                            sSQL &= vbLf & " WHEN CST = '70' then 6415"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()

                        End If
                    End If
                Else
                    ' For emitter activities other than "0", the same layout applies with a
                    ' different set of codes.
                    If UFOrigem.ToString = UFDestino.ToString Then
                        'Rural
                        If Operacao = "1" Then
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE"
                            sSQL &= vbLf & " WHEN CST = '10' then '5405|5403|5654|5655|5656|5667'"
                            sSQL &= vbLf & " WHEN CST = '60' then '5405|5403|5654|5655|5656|5667|5949'"
                            sSQL &= vbLf & " WHEN CST = '70' then '5405|5403|5654|5655|5656|5667'"
                            sSQL &= vbLf & " WHEN CST = '00' then '5102|5106|5112|5114|5115|5117|5119|5120|5123|5654|5655|5656|5667|5949'"
                            sSQL &= vbLf & " WHEN CST = '20' then '5102|5106|5112|5114|5115|5117|5119|5120|5123|5654|5655|5656|5667|5949'"
                            sSQL &= vbLf & " WHEN CST = '30' then '5102|5106|5112|5114|5115|5117|5119|5120|5123|5654|5655|5656|5667|5949'"
                            sSQL &= vbLf & " WHEN CST = '40' then '5102|5106|5112|5114|5115|5117|5119|5120|5123|5654|5655|5656|5667|5949'"
                            sSQL &= vbLf & " WHEN CST = '41' then '5102|5106|5112|5114|5115|5117|5119|5120|5123|5654|5655|5656|5667|5949'"
                            sSQL &= vbLf & " WHEN CST = '50' then '5102|5106|5112|5114|5115|5117|5119|5120|5123|5654|5655|5656|5667|5949'"
                            sSQL &= vbLf & " WHEN CST = '51' then '5102|5106|5112|5114|5115|5117|5119|5120|5123|5654|5655|5656|5667|5949'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "2" Then 'click
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE "
                            sSQL &= vbLf & " WHEN CST = '10' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '60' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '70' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '00' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '20' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '30' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '40' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '41' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '50' then '5949'"
                            sSQL &= vbLf & " WHEN CST = '51' then '5949'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "3" Then 'click
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '10' then '5557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '60' then '5557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '70' then '5557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '00' then '5557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '20' then '5557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '30' then '5557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '40' then '5557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '41' then '5557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '50' then '5557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '51' then '5557'"

                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '10' then '5552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '60' then '5552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '70' then '5552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '00' then '5552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '20' then '5552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '30' then '5552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '40' then '5552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '41' then '5552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '50' then '5552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '51' then '5552'"

                            sSQL &= vbLf & " WHEN CST = '10' then '5409'"
                            sSQL &= vbLf & " WHEN CST = '60' then '5409'"
                            sSQL &= vbLf & " WHEN CST = '70' then '5409'"
                            sSQL &= vbLf & " WHEN CST = '00' then '5152|5156'"
                            sSQL &= vbLf & " WHEN CST = '20' then '5152|5156'"
                            sSQL &= vbLf & " WHEN CST = '30' then '5152|5156'"
                            sSQL &= vbLf & " WHEN CST = '40' then '5152|5156'"
                            sSQL &= vbLf & " WHEN CST = '41' then '5152|5156'"
                            sSQL &= vbLf & " WHEN CST = '50' then '5152|5156'"
                            sSQL &= vbLf & " WHEN CST = '51' then '5152|5156'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "4" Then 'click
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = '5927'"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "5" Then 'click
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET CFOP = '5910'"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "6" Then 'click
                            'se 00 5405 - X = outros X não é 00
                            sSQL = vbLf & " UPDATE #f"
                            ' A CST in the 10/60/70 group gets a single code. The other listed
                            ' CSTs get a two-code list.
                            sSQL &= vbLf & " SET  CFOP = CASE"
                            sSQL &= vbLf & " WHEN CST = '10' then '5405'"
                            sSQL &= vbLf & " WHEN CST = '60' then '5405'"
                            sSQL &= vbLf & " WHEN CST = '70' then '5405'"
                            sSQL &= vbLf & " WHEN CST = '00' then '5103|5104'"
                            sSQL &= vbLf & " WHEN CST = '20' then '5103|5104'"
                            sSQL &= vbLf & " WHEN CST = '30' then '5103|5104'"
                            sSQL &= vbLf & " WHEN CST = '40' then '5103|5104'"
                            sSQL &= vbLf & " WHEN CST = '41' then '5103|5104'"
                            sSQL &= vbLf & " WHEN CST = '50' then '5103|5104'"
                            sSQL &= vbLf & " WHEN CST = '51' then '5103|5104'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "7" Then
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE"
                            sSQL &= vbLf & " WHEN CST = '00' then 5904"
                            sSQL &= vbLf & " WHEN CST = '20' then 5904"
                            sSQL &= vbLf & " WHEN CST = '40' then 5904"
                            sSQL &= vbLf & " WHEN CST = '41' then 5904"
                            sSQL &= vbLf & " WHEN CST = '50' then 5904"
                            sSQL &= vbLf & " WHEN CST = '51' then 5904"
                            sSQL &= vbLf & " WHEN CST = '90' then 5904"
                            sSQL &= vbLf & " WHEN CST = '10' then 5415"
                            sSQL &= vbLf & " WHEN CST = '30' then 5415"
                            sSQL &= vbLf & " WHEN CST = '60' then 5415"
                            sSQL &= vbLf & " WHEN CST = '70' then 5415"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        End If
                    Else
                        ' This interstate branch also checks Destinacao first under Operacao "3",
                        ' as in the EmitAtiv "0" branch.
                        If Operacao = "1" Then
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE"
                            sSQL &= vbLf & " WHEN CST = '10' then '6403|6404|6654|6655|6656|6667'"
                            sSQL &= vbLf & " WHEN CST = '60' then '6404|6654|6655|6656|6667|6949'"
                            sSQL &= vbLf & " WHEN CST = '70' then '6404|6654|6655|6656|6667'"
                            sSQL += vbLf & " WHEN CST = '00' AND " & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC' then '6110|6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL &= vbLf & " WHEN CST = '00' then '6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL += vbLf & " WHEN CST = '20' AND " & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC' then '6110|6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL &= vbLf & " WHEN CST = '20' then '6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL += vbLf & " WHEN CST = '30' AND " & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC' then '6110|6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL &= vbLf & " WHEN CST = '30' then '6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL += vbLf & " WHEN CST = '40' AND " & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC' then '6110|6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL &= vbLf & " WHEN CST = '40' then '6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL += vbLf & " WHEN CST = '41' AND " & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC' then '6110|6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL &= vbLf & " WHEN CST = '41' then '6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL += vbLf & " WHEN CST = '50' AND " & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC' then '6110|6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL &= vbLf & " WHEN CST = '50' then '6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL += vbLf & " WHEN CST = '51' AND " & Funcoes.aspas(UFDestino) & " = 'AM' OR " & Funcoes.aspas(UFDestino) & " = 'AP' OR " & Funcoes.aspas(UFDestino) & " = 'RO' OR " & Funcoes.aspas(UFDestino) & " = 'RR' OR " & Funcoes.aspas(UFDestino) & " = 'AC' then '6110|6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL &= vbLf & " WHEN CST = '51' then '6102|6106|6112|6114|6115|6117|6119|6120|6123|6654|6655|6656|6667|6949'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "2" Then 'click
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE "
                            sSQL &= vbLf & " WHEN CST = '10' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '60' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '70' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '00' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '20' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '30' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '40' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '41' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '50' then '6949'"
                            sSQL &= vbLf & " WHEN CST = '51' then '6949'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "3" Then 'retorno
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE "
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '10' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '60' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '70' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '00' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '20' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '30' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '40' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '41' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '50' then '6557'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '3' and CST = '51' then '6557'"

                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '10' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '60' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '70' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '00' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '20' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '30' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '40' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '41' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '50' then '6552'"
                            sSQL &= vbLf & " WHEN " & Funcoes.aspas(Destinacao) & "  = '4' and CST = '51' then '6552'"

                            sSQL &= vbLf & " WHEN CST = '10' then '6409'"
                            sSQL &= vbLf & " WHEN CST = '60' then '6409'"
                            sSQL &= vbLf & " WHEN CST = '70' then '6409'"
                            sSQL &= vbLf & " WHEN CST = '00' then '6152|6156'"
                            sSQL &= vbLf & " WHEN CST = '20' then '6152|6156'"
                            sSQL &= vbLf & " WHEN CST = '30' then '6152|6156'"
                            sSQL &= vbLf & " WHEN CST = '40' then '6152|6156'"
                            sSQL &= vbLf & " WHEN CST = '41' then '6152|6156'"
                            sSQL &= vbLf & " WHEN CST = '50' then '6152|6156'"
                            sSQL &= vbLf & " WHEN CST = '51' then '6152|6156'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "5" Then 'click
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET CFOP = '6910'"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "6" Then 'click
                            'se 00 6404 - X = outros X não é 00
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE "
                            sSQL &= vbLf & " WHEN CST = '10' then '6404'"
                            sSQL &= vbLf & " WHEN CST = '60' then '6404'"
                            sSQL &= vbLf & " WHEN CST = '70' then '6404'"
                            sSQL &= vbLf & " WHEN CST = '00' then '6103|6104'"
                            sSQL &= vbLf & " WHEN CST = '20' then '6103|6104'"
                            sSQL &= vbLf & " WHEN CST = '30' then '6103|6104'"
                            sSQL &= vbLf & " WHEN CST = '40' then '6103|6104'"
                            sSQL &= vbLf & " WHEN CST = '41' then '6103|6104'"
                            sSQL &= vbLf & " WHEN CST = '50' then '6103|6104'"
                            sSQL &= vbLf & " WHEN CST = '51' then '6103|6104'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        ElseIf Operacao = "7" Then
                            sSQL = vbLf & " UPDATE #f"
                            sSQL &= vbLf & " SET  CFOP = CASE"
                            sSQL &= vbLf & " WHEN CST = '00' then '6904'"
                            sSQL &= vbLf & " WHEN CST = '20' then '6904'"
                            sSQL &= vbLf & " WHEN CST = '40' then '6904'"
                            sSQL &= vbLf & " WHEN CST = '41' then '6904'"
                            sSQL &= vbLf & " WHEN CST = '50' then '6904'"
                            sSQL &= vbLf & " WHEN CST = '51' then '6904'"
                            sSQL &= vbLf & " WHEN CST = '90' then '6904'"
                            sSQL &= vbLf & " WHEN CST = '10' then '6415'"
                            sSQL &= vbLf & " WHEN CST = '30' then '6415'"
                            sSQL &= vbLf & " WHEN CST = '60' then '6415'"
                            sSQL &= vbLf & " WHEN CST = '70' then '6415'"
                            sSQL &= vbLf & " END"
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        End If
                    End If
                End If
            End If

            'CFOP Rural em devolução
            If CFOP.Trim.Length = 0 And Operacao = "1" Then
                ' This runs after the CASE rules above and so overrides them. An interstate
                ' Operacao "1" with an empty scenario CFOP sends every row to a single code, 6107
                ' for EmitAtiv "0" and 6108 otherwise.
                If UFOrigem.ToString <> UFDestino.ToString Then
                    ' EmitRegEsp was collapsed to "0" or "4", so this test holds for any original
                    ' regime other than "4".
                    If EmitRegEsp = "0" Or EmitRegEspOrig = "0" Then
                        ' Only these four DestAtiv values trigger the override.
                        If DestAtiv = "N" Or DestAtiv = "O" Or DestAtiv = "S" Or DestAtiv = "X" Then
                            If EmitAtiv = "0" Then
                                sSQL = vbLf & " UPDATE #f"
                                sSQL &= vbLf & " SET  CFOP = 6107"
                            Else
                                sSQL = vbLf & " UPDATE #f"
                                sSQL &= vbLf & " SET  CFOP = 6108"
                            End If
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        End If
                    End If
                End If
            End If

            'CST para prod. dentro da origem.
            If EmitSNAC = "S" Or SNAC = "S" Then
                ' Emitters that are Simples, directly or through the SNAC fallback, get
                ' three-digit CSTs. All the UPDATEs run in one batch, and their three-digit
                ' results never equal a later two-digit WHERE value, so no row is remapped twice.
                ' For example, 00 becomes 101, or 102 when Destinacao is "3" or "4".
                sSQL = vbLf & "  update" & vbTab & "#f"
                sSQL &= vbLf & " set" & vbTab & "CST = case when " & Funcoes.aspas(Destinacao) & " not in ('3','4') then '101' else '102' end"
                sSQL &= vbLf & " where CST = '00'"
                sSQL &= vbLf & " update #f"
                sSQL &= vbLf & " set CST = case when " & Funcoes.aspas(Destinacao) & " not in ('3','4') then '201' else '202' end"
                sSQL &= vbLf & " where CST = '10'"
                sSQL &= vbLf & " update #f"
                sSQL &= vbLf & " set CST = case when" & vbTab & Funcoes.aspas(Destinacao) & " not in ('3','4') then '201' else '202' end"
                sSQL &= vbLf & " where CST = '20'"
                sSQL &= vbLf & " update #f"
                sSQL &= vbLf & " set CST = '203'"
                sSQL &= vbLf & " where CST = '30'"
                sSQL &= vbLf & " update #f"
                sSQL &= vbLf & " set CST = '103'"
                sSQL &= vbLf & " where CST = '40'"
                sSQL &= vbLf & " update #f"
                ' For CST 41, the first eight characters of Produto decide between 300 and 400.
                sSQL += vbLf & " set CST = case  when left(Produto,8) in ('49011000','49019100','49019900','49021000','49029000','49030000') then '300' else '400' end"
                sSQL &= vbLf & " where CST = '41'"
                sSQL &= vbLf & " update #f"
                sSQL &= vbLf & " set CST ='102'"
                sSQL &= vbLf & " where CST = '50'"
                sSQL &= vbLf & " update #f"
                sSQL &= vbLf & " set CST = '102'"
                sSQL &= vbLf & " where CST = '51'"
                sSQL &= vbLf & " update #f"
                sSQL &= vbLf & " set CST = '500'"
                sSQL &= vbLf & " where CST = '60'"
                sSQL &= vbLf & " update #f"
                sSQL &= vbLf & " set CST = case  when " & Funcoes.aspas(Destinacao) & " not in ('3','4') then '201' else '202'  End"
                sSQL &= vbLf & " where CST = '70'"
                sSQL &= vbLf & " update #f"
                sSQL &= vbLf & " set CST =  '900'"
                sSQL &= vbLf & " where CST = '90'"
                Debug.Print(sSQL & vbNewLine)
                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()
            End If

            'Zerando Aliquota sem Crédito presumido 1
            If CSTOrig_Sefaz = "s.SaidaCSTECF0" Or CSTOrig_Sefaz = "s.SaidaCSTECF2" Or CSTOrig_Sefaz = "s.SaidaCSTECF" Then
                ' Only the first row's CST is read, and a 40 zeroes pICMS on every row. Because
                ' this runs after the Simples remapping, a 40 already turned into 103 no longer
                ' matches.
                Dim CSTTeste As String = ""
                Dim cmd_CSTDev As New OleDbCommand
                cmd_CSTDev.Connection = DB
                sSQL = "SELECT CST FROM #f with (NOLOCK)"
                cmd_CSTDev.CommandText = sSQL
                rRS = cmd_CSTDev.ExecuteReader
                If rRS.Read Then
                    CSTTeste = rRS.Item("CST").ToString.Trim
                    rRS.Close()
                    If CSTTeste = "40" Then
                        sSQL = " UPDATE #F SET pICMS = '0'"
                        Debug.Print(sSQL & vbNewLine)
                        cmd_CSTDev.CommandText = sSQL
                        cmd_CSTDev.ExecuteNonQuery()
                    End If
                End If
            End If
            'Ajuste para alíquota pois coringa possui FCP
            If pICMS_Sefaz = "s.SaidaICMSAliqECF" Or pICMS_Sefaz = "s.SaidaICMSAliqECF2" Or pICMS_Sefaz = "s.SaidaICMSAliqECF0" Then
                ' Only applies when pICMS and pFCP both came from the ECF and FCP Sefaz columns.
                ' Then the FCP part is taken out of pICMS.
                If pFCP_Sefaz = "s.SaidaICMSAliqFCP" Or pFCP_Sefaz = "s.SaidaICMSAliqFCP2" Or pFCP_Sefaz = "s.SaidaICMSAliqFCP0" Then
                    Dim ValorFCP As String = ""
                    Dim cmd_AliqFCP As New OleDbCommand
                    cmd_AliqFCP.Connection = DB
                    sSQL = "SELECT pFCP = ISNULL(pFCP,0), pICMS FROM #f with (NOLOCK)"
                    cmd_AliqFCP.CommandText = sSQL
                    Dim rRS_ICMS As OleDbDataReader = cmd_AliqFCP.ExecuteReader
                    If rRS_ICMS.Read Then
                        ValorFCP = rRS_ICMS.Item("pFCP").ToString.Trim
                        rRS_ICMS.Close()
                        ' The first row's pFCP decides, parsed by CDbl under the current culture.
                        ' If it is positive every row is reduced, for example pICMS 18 with pFCP 2
                        ' gives 16.
                        If CDbl(ValorFCP) > 0 Then
                            sSQL = " UPDATE #F SET pICMS = (pICMS - pFCP)"
                            Debug.Print(sSQL & vbNewLine)
                            cmd_AliqFCP.CommandText = sSQL
                            cmd_AliqFCP.ExecuteNonQuery()
                        End If
                    End If
                End If
            End If


            'Todos os Produtos que não pertencem ao ICMS
            If pICMS_Coringa = "S" Or pRedBC_Coringa = "S" Or pFCP_Coringa = "S" Or pICMSST_Coringa = "S" Or pRedBCST_Coringa = "S" Or pFCPST_Coringa = "S" Or pICMSUFDest_Coringa = "S" Or CSTOrig_Coringa = "S" Or cBeneOrig_Coringa = "S" Or pMVAST_Coringa = "S" Or pRedBCEfetiva_Coringa = "S" Then
                ' Fields flagged with an X literal are written back verbatim, after the
                ' adjustments above, so for example a remapped CST returns to the scenario's
                ' literal. Each assignment starts with " ,", and the leading comma is removed
                ' below.
                sSQL = " UPDATE #f SET"
                If pICMS_Coringa = "S" Then
                    sSQL += " ,pICMS = " & Funcoes.aspas(pICMS)
                End If
                If pRedBC_Coringa = "S" Then
                    sSQL += " ,pRedBC = " & Funcoes.aspas(pRedBC)
                End If
                If pFCP_Coringa = "S" Then
                    sSQL += " ,pFCP = " & Funcoes.aspas(pFCP)
                End If
                If pICMSST_Coringa = "S" Then
                    sSQL += " ,pICMSST = " & Funcoes.aspas(pICMSST)
                End If
                If pRedBCST_Coringa = "S" Then
                    sSQL += " ,pRedBCST = " & Funcoes.aspas(pRedBCST)
                End If
                If pFCPST_Coringa = "S" Then
                    sSQL += " ,pFCPST = " & Funcoes.aspas(pFCPST)
                End If
                If pICMSUFDest_Coringa = "S" Then
                    sSQL += " ,pICMSUFDest = " & Funcoes.aspas(pICMSUFDest)
                End If
                If CSTOrig_Coringa = "S" Then
                    sSQL += " ,CST = " & Funcoes.aspas(CSTOrig)
                End If
                If cBeneOrig_Coringa = "S" Then
                    sSQL += " ,cBenef = " & Funcoes.aspas(cBeneOrig)
                End If
                If pMVAST_Coringa = "S" Then
                    sSQL += " ,pMVAST = " & Funcoes.aspas(pMVAST)
                End If
                If pRedBCEfetiva_Coringa = "S" Then
                    sSQL += " ,pRedBCEfetiva = " & Funcoes.aspas(pRedBCEfetiva)
                End If
                ' For example, "SET ,pICMS = '12' ,CST = '40'" becomes "SET pICMS = '12' ,CST =
                ' '40'".
                sSQL = sSQL.Replace("SET ,", "SET ")
                Debug.Print(sSQL & vbNewLine)
                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()
            End If

            'cBenef '0' passa a vazio
            Dim cCSTBeneOrig As String = ""
            ' A cBenef of "0", from a CST source starting with X, is shown as empty. The first row
            ' only decides whether the UPDATE runs, and its WHERE clears every row still holding
            ' "0".
            sSQL = "SELECT cBenef FROM #f with (NOLOCK)"
            cmd.CommandText = sSQL
            Dim rRS_CST As OleDbDataReader = cmd.ExecuteReader
            If rRS_CST.Read Then
                cCSTBeneOrig = rRS_CST.Item("cBenef").ToString.Trim
                rRS_CST.Close()
                If cCSTBeneOrig = "0" Then
                    sSQL = " UPDATE #f SET cBenef = '' WHERE cBenef = '0'"
                    Debug.Print(sSQL & vbNewLine)
                    cmd.CommandText = sSQL
                    cmd.ExecuteNonQuery()
                End If
            End If

            'Alteração CFOP de 5110 para 5102 X 5110
            sSQL = vbLf & " UPDATE #f"
            ' A CFOP of exactly 5110 becomes a list that still contains 5110. Any other value,
            ' including a list set above, is kept by the ELSE.
            sSQL &= vbLf & " SET  CFOP = CASE"
            sSQL &= vbLf & " WHEN CFOP = '5110' THEN '5102|5106|5110|5112|5114|5115|5117|5119|5120|5123|5949'"
            sSQL &= vbLf & " ELSE CFOP "
            sSQL &= vbLf & " END"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            ' Alteração 5109 para 5101 máscara 5101|5103
            sSQL = vbLf & " UPDATE #f"
            sSQL &= vbLf & " SET  CFOP = CASE"
            ' 5109 is widened the same way into a list that keeps 5109.
            sSQL &= vbLf & " WHEN CFOP = '5109' THEN '5101|5103|5105|5109|5111|5113|5116|5118|5122|5124|5125|5949'"
            sSQL &= vbLf & " ELSE CFOP "
            sSQL &= vbLf & " END"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            'Alteração CFOP de 6110 para 6102 X 6110
            sSQL &= vbLf & " UPDATE #f"
            ' These are the interstate counterparts: 6110 and 6109 become lists that still contain
            ' them.
            sSQL &= vbLf & " SET  CFOP = CASE"
            sSQL &= vbLf & " WHEN CFOP = '6110' THEN '6102|6106|6110|6112|6114|6115|6117|6119|6120|6123|6949'"
            sSQL &= vbLf & " ELSE CFOP "
            sSQL &= vbLf & " END"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            ' Alteração 6109 para 6101 máscara 6101|6103
            sSQL &= vbLf & " UPDATE #f"
            sSQL &= vbLf & " SET  CFOP = CASE"
            sSQL &= vbLf & " WHEN CFOP = '6109' THEN '6101|6103|6105|6109|6111|6113|6116|6118|6122|6124|6125|6949'"
            sSQL &= vbLf & " ELSE CFOP "
            sSQL &= vbLf & " END"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            'Bens sem transferencia de crédito de recebimento por transf
            'EFDMatrizCenarios IDCenario = 165 e 166
            If Operacao = "1" And Destinacao = "3" And UFOrigem = UFDestino Then
                'Alteracao para 40 (estabelecimento), Alíquota ICMS '0' e cBenef vigente (Excessão MG)
                sSQL &= vbLf & " UPDATE #f SET "
                ' This block covers same-UF Operacao "1" with Destinacao "3". CST is rebuilt from
                ' each product's own Coringa pair. For example, exit CST 20 with ECF CST 40
                ' becomes CST 40 with pICMS 0 and the ECF cBenef. With EmitAtiv "0" the pair is
                ' NULL and nothing matches.
                sSQL &= vbLf & " CST = '40',"
                sSQL &= vbLf & " pICMS = 0,"
                sSQL &= vbLf & " cBenef = Coringa_SaidaCSTECF_cBenef"
                sSQL &= vbLf & " where Coringa_SaidaCST = '20'"
                sSQL &= vbLf & " and Coringa_SaidaCSTECF = '40'"
                Debug.Print(sSQL & vbNewLine)
                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()
                sSQL &= vbLf & " UPDATE #f SET "
                ' The pair 20/00 becomes CST 00 only when pRedBC is 0.
                sSQL &= vbLf & " CST = '00'"
                sSQL &= vbLf & " where Coringa_SaidaCST = '20'"
                sSQL &= vbLf & " and Coringa_SaidaCSTECF = '00'"
                sSQL &= vbLf & " and pRedBC = 0"
                Debug.Print(sSQL & vbNewLine)
                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()
                'Outras Operações
                sSQL &= vbLf & " UPDATE #f SET "
                ' A product whose pair is 60/00 is shown as CST 00.
                sSQL &= vbLf & " CST = '00' "
                sSQL &= vbLf & " where Coringa_SaidaCST = '60'"
                sSQL &= vbLf & " and Coringa_SaidaCSTECF = '00'"
                Debug.Print(sSQL & vbNewLine)
                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()
                'Oss Isentos
                sSQL &= vbLf & " UPDATE #f SET "
                ' The pair 51/00 becomes CST 00 and takes the ECF cBenef.
                sSQL &= vbLf & " CST = '00',"
                sSQL &= vbLf & " cBenef = Coringa_SaidaCSTECF_cBenef"
                sSQL &= vbLf & " where Coringa_SaidaCST = '51'"
                sSQL &= vbLf & " and Coringa_SaidaCSTECF = '00'"
                Debug.Print(sSQL & vbNewLine)

                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()
                'Demais Operações - GO
                sSQL &= vbLf & " UPDATE #f SET "
                ' The pair 00/40 becomes CST 40 with pICMS 0 and the ECF cBenef.
                sSQL &= vbLf & " CST = '40',"
                sSQL &= vbLf & " pICMS = 0,"
                sSQL &= vbLf & " cBenef = Coringa_SaidaCSTECF_cBenef"
                sSQL &= vbLf & " where Coringa_SaidaCST = '00'"
                sSQL &= vbLf & " and Coringa_SaidaCSTECF = '40'"
                Debug.Print(sSQL & vbNewLine)
                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()
                'Oss Isentos
                sSQL &= vbLf & " UPDATE #f SET "
                ' The pair 51/40 becomes CST 40 with the ECF cBenef, and pICMS is left as it was.
                sSQL &= vbLf & " CST = '40',"
                sSQL &= vbLf & " cBenef = Coringa_SaidaCSTECF_cBenef"
                sSQL &= vbLf & " where Coringa_SaidaCST = '51'"
                sSQL &= vbLf & " and Coringa_SaidaCSTECF = '40'"
                Debug.Print(sSQL & vbNewLine)
                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()

                ' Only for EmitAtiv "1" or "2", with MT on either side and Destinacao "3" or "4".
                ' There, the pair 10/60 takes the ECF CST, which is 60, together with pICMS 0 and
                ' the ECF cBenef.
                If EmitAtiv = 1 Or EmitAtiv = 2 Then
                    'Traz os bens e materiais para operações dentro do MT sem fazer a substituição das CSTs
                    'EFDMatrizCenarios IDCenario = 167 E 168
                    If UFDestino = "MT" Or UFOrigem = "MT" Then
                        If Destinacao = "3" Or Destinacao = "4" Then
                            sSQL &= vbLf & " UPDATE #f SET "
                            sSQL &= vbLf & " CST = Coringa_SaidaCSTECF,"
                            sSQL &= vbLf & " pICMS = 0,"
                            sSQL &= vbLf & " cBenef = Coringa_SaidaCSTECF_cBenef"
                            sSQL &= vbLf & " where Coringa_SaidaCST = '10'"
                            sSQL &= vbLf & " and Coringa_SaidaCSTECF = '60' "
                            Debug.Print(sSQL & vbNewLine)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()
                        End If
                    End If
                End If
            End If

            'pRedBCEfetiva por UF
            If UFOrigem = UFDestino Then
                ' For the same UF, the effective reduction and effective rate can be replaced from
                ' the origin Sefaz row, depending on the first row's CST.
                Dim CSTICMSInter As String
                Dim cmd_LeiRBC As New OleDbCommand
                CSTICMSInter = ""
                cmd_LeiRBC.Connection = DB
                sSQL = "SELECT CST FROM #f with (NOLOCK)"
                cmd_LeiRBC.CommandText = sSQL
                Dim rRS_LeiRBC As OleDbDataReader = cmd_LeiRBC.ExecuteReader
                If rRS_LeiRBC.Read Then
                    CSTICMSInter = rRS_LeiRBC.Item("CST").ToString.Trim
                    rRS_LeiRBC.Close()
                    ' Only CST 30, 40, 41, 50, 51 and 60 trigger the replacement. Three-digit
                    ' Simples codes never match here.
                    If CSTICMSInter = "30" Or CSTICMSInter = "40" Or CSTICMSInter = "41" Or CSTICMSInter = "50" Or CSTICMSInter = "51" Or CSTICMSInter = "60" Then
                        sSQL = " UPDATE #F SET"
                        ' The effective reduction comes from the activity-0 reduction column,
                        ' whatever EmitAtiv is.
                        sSQL &= vbLf & " pRedBCEfetiva    = s.SaidaICMSAliqReducao0,"
                        sSQL &= vbLf & " pAliqICMSEfetiva = s.ICMSAliqEfetiva"
                        sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
                        sSQL += vbLf & " WHERE s.UF" & vbTab & vbTab & "  = " & Funcoes.aspas(UFOrigem)
                        sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
                        sSQL &= vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto) "
                        Debug.Print(sSQL & vbNewLine)
                        cmd.CommandText = sSQL
                        cmd.ExecuteNonQuery()
                    End If
                End If

            End If

            'SNAC por UF
            If UFDestino = UFOrigem And UFOrigem = "SP" And DestSNAC = "S" Then
                ' For SP to SP with a Simples receiver, the article for the emitter activity is
                ' read from the first product row and decides the step below.
                Artigo = ""
                sSQL = vbLf & "SELECT "
                If EmitAtiv = "0" Then
                    sSQL &= vbLf & "Artigo "
                ElseIf EmitAtiv = "1" Then
                    sSQL &= vbLf & "ArtigoVar "
                ElseIf EmitAtiv = "2" Then
                    sSQL &= vbLf & "ArtigoAtc "
                End If
                sSQL &= vbLf & " FROM EFDMatrizProdutosSefaz s with (NOLOCK)"
                sSQL += vbLf & " WHERE s.UF = " & Funcoes.aspas(UFOrigem)
                sSQL += vbLf & " AND " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
                sSQL += vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = s.Produto)"
                Debug.Print(sSQL & vbNewLine)
                cmd.CommandText = sSQL
                rRS = cmd.ExecuteReader
                If rRS.Read Then
                    If EmitAtiv = "0" Then
                        Artigo = rRS.Item("Artigo").ToString.Trim
                    ElseIf EmitAtiv = "1" Then
                        Artigo = rRS.Item("ArtigoVar").ToString.Trim
                    ElseIf EmitAtiv = "2" Then
                        Artigo = rRS.Item("ArtigoAtc").ToString.Trim
                    End If
                    rRS.Close()
                    ' For articles 33, 34, 35, 37 and 39, rows with CST 20 or 70 are regrouped and
                    ' their reductions cleared.
                    If Artigo = "33" Or Artigo = "34" Or Artigo = "35" Or Artigo = "37" Or Artigo = "39" Then
                        'Devolução
                        'Agrupar CST 20 em 00 e CST 70 em 10 e zerar redução de BC
                        sSQL = "UPDATE #f SET "
                        ' For example, a row with CST 20 and pRedBC 33.33 ends as CST 00 with
                        ' pRedBC and pRedBCEfetiva 0.00. CST 70 becomes 10 the same way.
                        sSQL &= " CST                 = case when CST = '20' then '00' "
                        sSQL &= "                            when CST = '70' then '10' "
                        sSQL &= "                            else CST end, "
                        sSQL &= " pRedBC             = 0.00, "
                        sSQL &= " pRedBCEfetiva      = 0.00"
                        sSQL &= " Where  CST in ('20','70') "
                        Debug.Print(sSQL & vbNewLine)
                        cmd.CommandText = sSQL
                        cmd.ExecuteNonQuery()
                    End If
                End If
            End If

            'Impostos
            sSQL = "select * from #f with (NOLOCK)"
            Debug.Print(sSQL & vbNewLine)
            cmd.CommandText = sSQL
            Dim daRS_Impostos As New OleDbDataAdapter
            daRS_Impostos.SelectCommand = cmd
            daRS_Impostos.Fill(DTSet, "IMPOSTOS")

            ' With no client XML, the raw #origem and #destino rows are also returned as IDA and
            ' VOLTA. These are the per-UF values before the #f adjustments, apart from pMVAST.
            If WSClienteXML.Trim.Length = 0 Then

                Debug.Print(sSQL & vbNewLine)
                ' The adapter reuses cmd, so only its CommandText changes between fills.
                cmd.CommandText = "select * from #origem with (NOLOCK)"
                Dim daRS_Ida As New OleDbDataAdapter
                daRS_Ida.SelectCommand = cmd
                daRS_Ida.Fill(DTSet, "IDA")

                Debug.Print(sSQL & vbNewLine)
                cmd.CommandText = "select * from #destino with (NOLOCK)"
                Dim daRS_Volta As New OleDbDataAdapter
                daRS_Volta.SelectCommand = cmd
                daRS_Volta.Fill(DTSet, "VOLTA")

            End If


        Catch ex2 As OleDbException
            ' Any database error is wrapped as "007|" with the last statement built, which may not
            ' be the one that failed when a helper command ran it.
            Throw New Exception("007|" & ex2.Message & " - SQL: " & sSQL)
        Catch ex As Exception
            ' Assembles a diagnostic text with the scenario, the product list, the message and
            ' whichever side had no rows. Any failure while doing so is swallowed so the original
            ' error is what gets raised.
            Try
                Dim Msg As String = ""

                Msg &= "Cenario        = " & IDCenario.Trim & vbCrLf
                Msg &= "Referencial    = " & CodigoProduto & vbCrLf
                Msg &= "Erro Enviado Ao Cliente = " + ex.Message.ToUpper.Trim
                If Origem = False Then
                    Msg &= "Faltando na Origem para a UF = " & UFOrigem & vbCrLf
                End If
                If Destino = False Then
                    Msg &= "Faltando no Destino para a UF = " & UFDestino & vbCrLf
                End If
                Msg &= vbCrLf & vbCrLf & "XML do Cliente:"
                Msg &= vbCrLf & WSClienteXML & vbCrLf
                Msg &= vbCrLf & "Mensagem enviada automaticamente pelo sistema. Não Responder"

            Catch exD As Exception


            End Try
            ' The codes thrown inside the Try, such as "008|", "009|IDCenario" and "010|", pass
            ' through unchanged in the new exception's message.
            Throw New Exception(ex.Message)
        Finally
            ' Closing the connection ends the session that owned #p, #origem, #destino, #cest and
            ' #f.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


    End Function
#End Region

End Class

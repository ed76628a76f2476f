' Builds database connection strings and SQL batch text for ICMS ST reports on a single inbox.
' DescobreConexaoSPEDCaixaEntrada makes sure the shared mygasSenha password is loaded, looks up
' the inbox's SPED server and database in the central database, and returns a ready OLE DB
' connection string tagged with the workstation and user. The two PopulaGrid functions run no SQL
' themselves: they return text for the caller to execute. The document-of-collection query creates
' temp tables and then updates them in a required order, so its pieces must run together in one
' session. The interstate query returns an EXEC of a stored procedure with named parameters.
Imports System.Data.OleDb
Imports System.Net
Imports RalvaNia

Partial Public Class TORROREXMonitorFuncoes

#Region "Funcoes"



    ''' <summary>
    ''' Returns an empty string on any failure, showing the error in a MsgBox unless Silencioso is
    ''' set. The two ByRef outputs are written as soon as they are read, so a caller can see
    ''' IPServidorSPED filled even when the result is empty.
    ''' </summary>
    Public Function DescobreConexaoSPEDCaixaEntrada(ByVal ConnectionStringMYGASGER As String _
                                                 , ByVal MySettingsUsuarioLogin As String _
                                                 , ByRef IPServidorSPED As String _
                                                 , ByRef NomeDatabaseSPED As String _
                                                 , ByVal CaixaEntrada As String _
                                                 , ByVal MySettingsIDCentralizador As String _
                                                 , ByVal Silencioso As Boolean _
                                                 , ByVal IPServerHist As String _
                                                 , ByVal ExercicioEscolhido As String _
                                                  ) As String
        Dim retorno As String = ""
        ' The password is fetched only while mygasSenha is blank, so later calls reuse it. If both
        ' the recovery and the INI read fail, it stays blank and the next call tries again.
        If mygasSenha.Trim.Length = 0 Then
            Dim NomeArquivoINI As String = System.AppDomain.CurrentDomain.BaseDirectory & "RFD.INI"
            Dim mygasSenhaCriptoAglutine As String = ""
            Dim MensagemErro As String = ""

            Dim RFDSetUserRecuperar As New RalvaNia.RFDSetuserRecuperar.RFDSetUserRecuperar
            Try
                ' A non-empty MensagemErro is turned into an exception on purpose so that it lands
                ' in the same Catch as a failed call. The Catch falls back to the copy saved in
                ' RFD.INI by an earlier successful recovery, which the next line refreshes.
                RFDSetUserRecuperar.PegaSenhaMyGas(SignatureMyGasSenha, mygasSenhaCriptoAglutine, MensagemErro)
                If MensagemErro.Trim.Length <> 0 Then
                    Throw New Exception("Erro ao Recuperar Senha Operacional: " & MensagemErro)
                Else
                    INIWrite(NomeArquivoINI, "RFDSECURITY", "mygasSenha", FormatCripto(mygasSenhaCriptoAglutine, True))
                End If
            Catch ex As Exception
                mygasSenhaCriptoAglutine = FormatCripto(INIRead(NomeArquivoINI, "RFDSECURITY", "mygasSenha", ""), False)
            End Try
            mygasSenha = mygasSenhaCriptoAglutine
        End If

        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim comm As New System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader = Nothing

        Try
            Conn.ConnectionString = ConnectionStringMYGASGER
            ' Allows 120 seconds for the lookup.
            comm.CommandTimeout = 120
            comm.Connection = Conn

            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            Dim Consulta As String

            ' The inbox is identified by centralizer plus identification, and only the first
            ' matching row is read.
            Consulta = "select IPServidorSPED, NomeDatabaseSPED from RFDCaixaEntrada WITH (NOLOCK)"
            Consulta &= " where Centralizador = " & aspas(MySettingsIDCentralizador)
            Consulta &= " and Identificacao = " & aspas(CaixaEntrada)

            comm.CommandText = Consulta
            dr = comm.ExecuteReader

            ' A missing row or a blank server raises an exception that is caught below, so the
            ' function returns an empty string instead of a partial connection string.
            If Not dr.Read Then
                Throw New Exception("Registro da Caixa de Entrada Não Mais Localizado Na Tabela RFDCaixaEntrada no MyGasGER")
            Else
                IPServidorSPED = dr.Item("IPServidorSPED").ToString.Trim
                If IPServidorSPED.Trim.Length = 0 Then
                    Throw New Exception("Dados do Servidor do SPED e qual Database SPED da Caixa de Entrada Não Configurado no Servidor Central")
                End If
                NomeDatabaseSPED = dr.Item("NomeDatabaseSPED").ToString.Trim
                ' A blank database name falls back to the inbox identification itself.
                If NomeDatabaseSPED.Trim.Length = 0 Then
                    NomeDatabaseSPED = CaixaEntrada
                End If
            End If
            ' The reader and connection are closed here as soon as the lookup is done; the Finally
            ' block closes them again harmlessly.
            dr.Close()

            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If



            Dim ConnStringSped As String = ""
            ' Val returns a Double, and VB converts "2011" to a number for the comparison. An
            ' exercise of 2012 with a history server set therefore targets that server and a
            ' database named after the inbox database with "_2012" appended. A blank exercise
            ' gives Val 0 and uses the inbox's own server. And does not short-circuit, so both
            ' sides are always evaluated.
            If IPServerHist.Trim.Length <> 0 And
               Val(ExercicioEscolhido) >= "2011" Then
                ConnStringSped = "Provider=SQLOLEDB.1;Data Source=" & NormalizaNomeServidorComPorta(IPServerHist, "") & ";Initial Catalog=" & NomeDatabaseSPED & "_" & ExercicioEscolhido & ";User ID=mygas;password=" & mygasSenha & ";LANGUAGE=us_english;Use Procedure for Prepare=1;Connection Lifetime=0;Max Pool Size=100;Pooling=True"
            Else
                ConnStringSped = "Provider=SQLOLEDB.1;Data Source=" & NormalizaNomeServidorComPorta(IPServidorSPED, "") & ";Initial Catalog=" & NomeDatabaseSPED & ";User ID=mygas;password=" & mygasSenha & ";LANGUAGE=us_english;Use Procedure for Prepare=1;Connection Lifetime=0;Max Pool Size=100;Pooling=True"
            End If


            Dim ComputerName As String = ""
            'DESCOBRE A MÁQUINA EM QUE INICIOU SESSÃO
            Dim ipHostEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName)
            ' Only the part of the resolved host name before the first dot is kept, so
            ' "pc01.rede.local" and login "user1" give a Workstation ID of "pc01 (user1)".
            Dim Host() As String = ipHostEntry.HostName.Split(".")
            Dim ComputerID As String = Host(0).Trim & " (" & MySettingsUsuarioLogin.Trim & ")"
            ConnStringSped &= ";Workstation ID=" & ComputerID

            retorno = ConnStringSped
        Catch ex As System.Data.OleDb.OleDbException
            Dim myerror As String
            myerror = "Mensagem do Banco de Dados: " & ex.Message
            If Silencioso = False Then
                MsgBox(myerror, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If
        Catch ex As Exception
            Dim myerror As String
            myerror = "Mensagem : " & ex.Message
            If Silencioso = False Then
                MsgBox(myerror, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If
        Finally
            ' Runs on every path, so the reader and connection are released even when a lookup
            ' exception skipped the explicit closes above.
            If dr IsNot Nothing Then dr.Close()
            Conn.Close()
            comm.Dispose()
            Conn.Dispose()
        End Try
        Return retorno
    End Function
    ''' <summary>
    ''' Always returns an empty string, so a caller that appends the result to a WHERE clause adds
    ''' no condition.
    ''' </summary>
    Public Function AdicionarClausulaPermissaoCapituloUsuario(ByVal UsuarioLogin As String,
                                                               ByVal ColunaComparacaoComAliasDaTabela As String) As String
        Return ""
    End Function
    ''' <summary>
    ''' Returns one batch made of three parts that must run in this order in a single session. The
    ''' first part fills #t, the second builds #Final from #t, and the third updates #Final and
    ''' selects it. SenderName chooses between the "ICMS ST vs XML" and the "ST not calculated"
    ''' variants; any other value gets neither variant's filter nor its Observacao column.
    ''' </summary>
    Public Function PopulaGridValoresICMSST_DocumentosDeArrecadacao(ByVal SenderName As String _
                                                                 , ByVal CaixaEntrada As String _
                                                                 , ByVal Numero As String _
                                                                 , ByVal txtDe As String _
                                                                 , ByVal txtAte As String _
                                                                 , ByVal SomenteDivergencia As Boolean _
                                                                 , ByVal COD_AJ_APUR As String _
                                                                 , ByVal IndAtiv As String _
                                                                 , Optional ByVal DataUsadaParaBuscarImpostos As String = "DataEntradaSaidaApuracao" _
                                                                  ) As String

        Dim Filtro As String = ""
        Dim ConsultaFinal As String = ""
        Dim FinalConsolidado As String = ""

        Try
            ' #t holds one row per document with the sum of calculated ST and of its base over all
            ' items. Items with UsoNFEntrada 3 or 4 are left out of these totals.
            Filtro = "SELECT CaixaEntrada, CNPJCPFEmitente, Serie, Numero,"
            Filtro &= " TotalICMSSubCalculado  = SUM(ISNULL(ValorICMSSubsCalculado,0)),"
            Filtro &= " TotalValorBaseICMSSubsCalculado  = SUM(ISNULL(ValorBaseICMSSubsCalculado,0))"

            Filtro &= " INTO #t"

            Filtro &= " FROM RFDNota1Item i WITH (NOLOCK) "

            Filtro &= " WHERE EXISTS (SELECT 1 FROM RFDNota1 n WITH (NOLOCK)"
            Filtro &= " WHERE i.CaixaEntrada  = n.CaixaEntrada"
            Filtro &= " AND i.CNPJCPFEmitente = n.CNPJCPFEmitente"
            Filtro &= " AND i.Serie           = n.Serie"
            Filtro &= " AND i.Numero          = n.Numero"

            Filtro &= " AND i.UsoNFEntrada not in (3, 4) "

            Filtro &= " AND n.CaixaEntrada    = " & aspas(CaixaEntrada)
            ' CDate parses the text with the current culture and the result is re-emitted as
            ' yyyy/MM/dd for SQL Server. An unparsable date throws and is rewrapped in the Catch
            ' below. BETWEEN includes both ends.
            Filtro &= " AND n.DataEntradaSaidaApuracao BETWEEN " & aspas(Format(CDate(txtDe), "yyyy/MM/dd")) & " AND " & aspas(Format(CDate(txtAte), "yyyy/MM/dd"))
            Filtro &= " )"

            Filtro &= " GROUP BY CaixaEntrada, CNPJCPFEmitente, Serie, Numero"

            ConsultaFinal = " SELECT"
            ConsultaFinal &= " n.DataEmissao,"

            ConsultaFinal &= " n.DataEntradaSaidaApuracao,"
            ConsultaFinal &= " n.DataEntradaSaida,"
            ConsultaFinal &= " n.Numero,"
            ConsultaFinal &= " n.Serie,"
            ConsultaFinal &= " n.UF,"

            ConsultaFinal &= " n.CNPJCPFEmitente,"
            ConsultaFinal &= " RazaoSocial = e.RazaoSocialEmitente,"
            ConsultaFinal &= " COD_SIT = convert(Char(2),''),"
            ConsultaFinal &= " i.CodigoProdutoEfetivado,"
            ConsultaFinal &= " i.Descricao,"
            If SenderName = "btnGFE_ICMSSTvsXML" Then
                ConsultaFinal &= " CFOPItem as CFOP,"
            End If
            ConsultaFinal &= " i.ICMSReducOpeIntUsadoCalculo,"
            ConsultaFinal &= " i.ICMSAliqOpeIntUsadoCalculo,"
            ConsultaFinal &= " i.ICMSAliqFinalOpeIntUsadoCalculo,"
            ConsultaFinal &= " i.IVAAjustadoUsadoCalculo,"
            ConsultaFinal &= " i.IVAOpeIntUsadoCalculo,"
            ConsultaFinal &= " ValorPauta = i.ICMSValorPautaOpeIntUsadoCalculo,"
            ' Unit cost in stock units is ValTot divided by Qtde (treated as 1 when Qtde is 0 or
            ' null) and then by FatorConvEstoque. For example, ValTot 100, Qtde 4 and factor 2
            ' give 12.50. This value is compared with ValorPauta in the last update.
            ConsultaFinal &= " ValorCusto = (convert(decimal(12,2),((i.ValTot/ (CASE WHEN isnull(i.Qtde,0) = 0 THEN 1 ELSE i.Qtde END)  )/i.FatorConvEstoque))),"
            ConsultaFinal &= " i.Qtde,"
            ConsultaFinal &= " i.FatorConvEstoque,"
            ConsultaFinal &= " ValorItem = i.ValUni,"
            ConsultaFinal &= " ValorTotalItem = i.ValTot,"
            ConsultaFinal &= " i.DescontoItem,"
            ConsultaFinal &= " i.ValorFreteItem,"
            ConsultaFinal &= " i.ValorSeguroItem,"
            ConsultaFinal &= " i.ValorOutrasItem,"
            ConsultaFinal &= " i.ValorICMSSubs,"
            ConsultaFinal &= " i.ValorBaseICMSCalculado,"
            ConsultaFinal &= " i.ValorICMSCalculado,"
            ConsultaFinal &= " i.ValorBaseICMSSubsCalculado,"
            ConsultaFinal &= " i.ValorICMSSubsCalculado,"

            ' The total prefers C112_VL_TOT_DA and falls back to C112_VL_DA. The difference
            ' instead uses the principal C112_VL_DA, so a principal of 150 against a calculated
            ' total of 120 gives 30.
            ConsultaFinal &= " TotalDocArrecadacao = isnull(n.C112_VL_TOT_DA, n.C112_VL_DA),"
            ConsultaFinal &= " TotalICMSSubCalculado         = #t.TotalICMSSubCalculado,"
            ConsultaFinal &= " TotalValorBaseICMSSubsCalculado = #t.TotalValorBaseICMSSubsCalculado,"
            ConsultaFinal &= " DiffValorICMSSubsCalculado    = (n.C112_VL_DA - #t.TotalICMSSubCalculado),"

            ConsultaFinal &= " C112_COD_DA,"
            ConsultaFinal &= " C112_UF,"
            ConsultaFinal &= " C112_NUM_DA,"
            ConsultaFinal &= " C112_COD_AUT,"
            ' The output names cross over: C112_VL_Principal carries the source C112_VL_DA, and
            ' C112_VL_DA carries C112_VL_TOT_DA.
            ConsultaFinal &= " C112_VL_Principal = n.C112_VL_DA, "
            ConsultaFinal &= " C112_VL_DA = n.C112_VL_TOT_DA,"
            ConsultaFinal &= " C112_DT_VCTO,"
            ConsultaFinal &= " C112_DT_PGTO,"
            ConsultaFinal &= " C170_NUM_ITEM			= i.Sequencial,"

            ConsultaFinal &= " C170_COD_ITEM         = isnull(i.CodigoProdutoEfetivado,''),"
            ' These placeholder values fix the column types that SELECT INTO gives #Final, so the
            ' later updates can store a law text and a rate. Rows that no update matches keep
            ' 'xxx' and 0.
            ConsultaFinal &= " Lei = try_convert(varchar(250),'xxx'),"
            ConsultaFinal &= " Aliq_InterEstadual = try_convert(decimal(12, 2),0),"
            ConsultaFinal &= " UF_Part = p.uf,"


            ' Gives 'S' when C197 has a non-98/99 entry for the same participant, series, number
            ' and item. The year and month come from txtDe only, so a range spanning months checks
            ' only the starting month.
            ConsultaFinal &= " E113 = CASE WHEN ( SELECT COUNT(*) FROM C197 e WITH (NOLOCK)"

            ConsultaFinal &= " WHERE e.Ano = Year(" & aspas(Format(CDate(txtDe), "yyyy/MM/dd")) & ")"
            ConsultaFinal &= " AND e.Mes = Month(" & aspas(Format(CDate(txtDe), "yyyy/MM/dd")) & ")"
            ConsultaFinal &= " AND e.CaixaEntrada = " & aspas(CaixaEntrada)
            ConsultaFinal &= " AND e.COD_PART  = n.CNPJCPFEmitente"
            ConsultaFinal &= " AND e.SER = n.Serie"
            ConsultaFinal &= " AND e.NUM_DOC = n.Numero"
            ConsultaFinal &= " AND e.COD_ITEM  = i.CodigoProdutoEfetivado "
            ConsultaFinal &= " AND e.OrigemTela NOT IN ('98','99')) > 0 "
            ConsultaFinal &= " THEN 'S' ELSE 'N' END,"

            ConsultaFinal &= " CHV_NFE = n.ChaveAcessoNFE,"
            ConsultaFinal &= " C112_COD_REC,"


            If SenderName = "btnGFE_ICMSSTvsXML" Then
                ConsultaFinal &= " Observacao = 'Neste Relatório são apresentadas Notas Fiscais de Entradas Interestadual, que tenha a CST 60 no Cadastro de Produtos ou que tenham Protocolo, e Notas Fiscais que o COD_SIT sejam diferentes de 02,03,04,05 ( Canceladas, Denegadas e Inutilizadas).'"
            ElseIf SenderName = "btnGFE_ICMSSTNaoCalculados" Then
                ConsultaFinal &= " Observacao = 'Neste Relatório são apresentadas Notas Fiscais de Entradas Interestadual, que tenha a CST 60 no Cadastro ,com COD_SIT diferente de 02,03,04,05 ( Canceladas, Denegadas e Inutilizadas) e o ICMS ST não foi Calculado na validação do Documento.'"
            End If
            ' Both FCP columns start at zero and are filled by the updates in FinalConsolidado.
            ConsultaFinal &= ",Valor_FCPST = convert(decimal(12,2),0)" 'sera calculado apos pegar a aliq na tabela
            ConsultaFinal &= ",Valor_ST_FCPST = convert(decimal(12,2),0)"
            ConsultaFinal &= " INTO #Final"

            ' The joins are written as WHERE conditions. Only documents whose NF-e row has Status
            ' '4', whose collection principal is not zero and whose items carry no ST in the
            ' document are kept.
            ConsultaFinal &= " FROM RFDNota1 n WITH (NOLOCK), RFDNota1Item i WITH (NOLOCK), #t WITH (NOLOCK), RFDNFE e WITH (NOLOCK), Participante p WITH (NOLOCK)"
            ConsultaFinal &= " WHERE i.CaixaEntrada			= n.CaixaEntrada"
            ConsultaFinal &= " AND i.CNPJCPFEmitente			= n.CNPJCPFEmitente"
            ConsultaFinal &= " AND i.Serie					= n.Serie"
            ConsultaFinal &= " AND i.Numero					= n.Numero"
            ConsultaFinal &= " AND n.CaixaEntrada			= #t.CaixaEntrada"
            ConsultaFinal &= " AND n.CNPJCPFEmitente			= #t.CNPJCPFEmitente"
            ConsultaFinal &= " AND n.Serie					= #t.Serie"
            ConsultaFinal &= " AND n.Numero					= #t.Numero"
            ConsultaFinal &= " AND n.CaixaEntrada			= e.CaixaEntrada"
            ConsultaFinal &= " AND n.ChaveAcessoNFE	        = e.ChaveAcessoNFE"
            ConsultaFinal &= " AND n.CNPJCPFEmitente         = p.cnpjcpf"
            ConsultaFinal &= " AND e.Status                  = '4'"

            ConsultaFinal &= " AND n.C112_VL_DA <> 0"

            If Numero <> "" Then
                ' Single quotes in the number are doubled so the literal stays inside its quotes.
                ConsultaFinal &= " AND #t.Numero = '" & Numero.Replace("'", "''") & "'"
            End If

            ConsultaFinal &= " AND i.ValorICMSSubs = 0"

            If SenderName = "btnGFE_ICMSSTvsXML" Then
                ConsultaFinal &= " AND i.ValorICMSSubsCalculado <> 0"
                ConsultaFinal &= " AND #t.TotalICMSSubCalculado <> 0"
                ' SomenteDivergencia only narrows the "ICMS ST vs XML" variant, keeping documents
                ' whose principal differs from the calculated ST total.
                If SomenteDivergencia = True Then
                    ConsultaFinal &= " AND n.C112_VL_DA <> #t.TotalICMSSubCalculado"
                End If
            ElseIf SenderName = "btnGFE_ICMSSTNaoCalculados" Then
                ConsultaFinal &= " AND i.ValorICMSSubsCalculado = 0"
                ConsultaFinal &= " AND ISNULL(i.CSTUsadoCalculo,'') = '60'"
            End If

            ' Documents that have an event of type '110111' in RFDNFEEVE are excluded.
            ConsultaFinal &= " AND NOT EXISTS ( SELECT 1 FROM RFDNFEEVE v WITH (NOLOCK) WHERE n.ChaveAcessoNFE = v.ChaveAcessoNFE and v.tpEvento = '110111')"


            ' Takes the law text and the FCP rate from the ProdutosSefaz row for the same product
            ' and UF that is in force on the entry date, or on the issue date when there is no
            ' entry date. The text from AjustaAtividade, built with alias s, is appended to this
            ' WHERE.
            FinalConsolidado = " Update #Final"
            FinalConsolidado &= " Set Lei = s.LeiICMSOpetInt"
            FinalConsolidado &= " ,Valor_FCPST =  ValorBaseICMSSubsCalculado * (ICMSAliqOpeIntFCP/100) "
            ' For RJ inboxes the ST is recomputed from the internal rate minus own ICMS, so a base
            ' of 1000 at 20% with calculated ICMS of 120 gives 80.
            If RetornaUFCaixaEntrada(CaixaEntrada) = "RJ" Then
                FinalConsolidado &= " ,ICMSAliqFinalOpeIntUsadoCalculo = ICMSAliqOpeInt"
                FinalConsolidado &= " ,ValorICMSSubsCalculado =  (ValorBaseICMSSubsCalculado * (ICMSAliqOpeInt/100)) - ValorICMSCalculado "
            End If
            FinalConsolidado &= " from ProdutosSefaz s WITH (NOLOCK)"
            FinalConsolidado &= " Where s.Produto = #final.C170_COD_ITEM"
            FinalConsolidado &= " AND s.UF = #final.UF"
            FinalConsolidado &= " AND ISNULL(#final.DataEntradaSaida,#final.DataEmissao) between s.VigenciaInicio and s.VigenciaFinal"
            FinalConsolidado &= AjustaAtividade(IndAtiv, "s")

            ' Must follow the previous update because it adds the possibly recomputed ST and the
            ' FCP just set. With a base of 1000 at a 2% FCP rate and an ST of 80, this gives 100.
            FinalConsolidado &= " Update #Final"
            FinalConsolidado &= " Set Valor_ST_FCPST = ValorICMSSubsCalculado + Valor_FCPST "

            ' The interstate rate is looked up by the participant's UF as origin and the
            ' document's UF as destination. Rows with no match keep 0.
            FinalConsolidado &= " UPDATE #Final  "
            FinalConsolidado &= " SET Aliq_InterEstadual =  ISNULL(b.ICMS,0)   "
            FinalConsolidado &= " FROM [BRANCO].MYGASGER.dbo.RFDAliquotaICMSInterUF b with (NOLOCK),"
            FinalConsolidado &= " Participante p with (NOLOCK)    "
            FinalConsolidado &= " WHERE p.CnpjCPF  = #Final.CNPJCPFEmitente   "
            FinalConsolidado &= " and  b.UFOrigem = p.UF "
            FinalConsolidado &= " and  b.UF  = #final.UF "

            ' COD_SIT comes from Buffer_C100 for the month of txtDe and the same key. Rows with no
            ' match keep the blank two-character value.
            FinalConsolidado &= " Update #Final "
            FinalConsolidado &= " Set COD_SIT = b.COD_SIT"
            FinalConsolidado &= " from Buffer_C100 b WITH (NOLOCK)"
            FinalConsolidado &= " where #Final.CHV_NFE = b.CHV_NFE"
            FinalConsolidado &= "  AND Ano = Year(" & aspas(Format(CDate(txtDe), "yyyy/MM/dd")) & ")"
            FinalConsolidado &= "  AND Mes = Month(" & aspas(Format(CDate(txtDe), "yyyy/MM/dd")) & ")"
            FinalConsolidado &= "  AND CaixaEntrada = " & aspas(CaixaEntrada)
            FinalConsolidado &= "  AND b.COD_PART  = #Final.CNPJCPFEmitente "
            FinalConsolidado &= "  AND b.SER = #Final.Serie "
            FinalConsolidado &= "  AND b.NUM_DOC = #Final.Numero "

            ' All three assignments read the values from before the update, so each one compares
            ' against the original ValorPauta. Splitting them into separate statements would
            ' change the result. When the unit cost exceeds the pauta, the IVAs are kept and the
            ' pauta becomes 0; otherwise both IVAs become 0. A null pauta takes the else branch.
            FinalConsolidado &= " Update #Final "
            FinalConsolidado &= " Set IVAAjustadoUsadoCalculo = case when ValorCusto  > ValorPauta then IVAAjustadoUsadoCalculo else 0 end,"
            FinalConsolidado &= " IVAOpeIntUsadoCalculo = case when ValorCusto  > ValorPauta then IVAOpeIntUsadoCalculo else 0 end,"
            FinalConsolidado &= " ValorPauta = case when ValorCusto >  ValorPauta then 0 else ValorPauta end "

            ' Sorting by the IVAs puts the rows that were priced by pauta, whose IVAs are now 0,
            ' first.
            FinalConsolidado &= " Select * from #Final WITH (NOLOCK) order by IVAAjustadoUsadoCalculo, IVAOpeIntUsadoCalculo, ValorPauta"


            Return Filtro & ConsultaFinal & FinalConsolidado
        Catch ex As Exception
            ' Any failure, such as an unparsable date, is rethrown with only the message text
            ' kept.
            Throw New Exception("Mensagem: " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Only builds the EXEC text and runs nothing. ANO, MES and the day fields go through Val, so
    ''' text that is not numeric becomes 0.
    ''' </summary>
    Public Function PopulaGridInterestaduaisUso3_4(ByVal CaixaEntrada As String _
                                                 , ByVal ANO As String _
                                                 , ByVal MES As String _
                                                 , ByVal txtDe As String _
                                                 , ByVal txtAte As String _
                                                 , ByVal COD_MOD As String _
                                                 , ByVal COD_AJ_APUR As String _
                                                 , ByVal UF As String _
                                                 , ByVal txtNroNF As String _
                                                 , Optional ByVal SimplesNacional As String = "N" _
                                                  ) As String

        Dim Consulta As String = ""


        Try
            Consulta = "EXEC PrRFDDivergNFEEntrada_7 "
            Consulta &= " @TipoRelatorio = '7',"
            Consulta &= " @CaixaEntrada = " & aspas(CaixaEntrada) & ","
            Consulta &= " @Ano = " & Val(ANO) & ","
            Consulta &= " @Mes = " & Val(MES) & ","

            If txtAte.Length > 0 Then
                ' The dates are built from year, month and the day numbers without zero padding,
                ' so month 3 and day 5 give "-3-5". The pair is sent only when txtAte has text.
                Consulta &= " @DataIni = " & aspas(Val(ANO) & "-" & Val(MES) & "-" & Val(txtDe)) & ","
                Consulta &= " @DataFin = " & aspas(Val(ANO) & "-" & Val(MES) & "-" & Val(txtAte)) & ","
            End If
            Consulta &= " @COD_MOD = " & aspas(COD_MOD) & ","
            Consulta &= " @COD_AJ_APUR = " & aspas(COD_AJ_APUR) & ","
            Consulta &= " @UF = " & aspas(UF)
            ' @NUM_DOC is added only for a non-zero number. Val reads leading digits, so "12A"
            ' sends 12.
            If Val(txtNroNF) <> 0 Then
                Consulta &= " , @NUM_DOC = " & Val(txtNroNF)
            End If
            ' @Status is always 'C', and @SimplesNacional is sent only when the argument is
            ' exactly "S".
            Consulta &= " , @Status = " & aspas("C")
            If SimplesNacional = "S" Then
                Consulta &= " , @SimplesNacional = " & aspas("S")
            End If
            Return Consulta
        Catch ex As Exception
            ' The exception is rethrown with only the message text kept.
            Throw New Exception("Mensagem: " & ex.Message)
        End Try

    End Function


#End Region

End Class

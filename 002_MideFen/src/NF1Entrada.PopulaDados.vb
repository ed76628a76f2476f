' Loads one stored record, identified by CaixaEntrada, Numero, Serie and CNPJCPFEmitente, into
' this object's fields and a caller's DataSet. The data comes from the TORROREXNota1 header table
' and its TORROREXNota1Item lines, and a second method looks up only the record's issue date. Both
' methods build their SQL from those four fields, so the fields must be set before either call.
' They share the class-level DB connection, the cmd command and the RS reader. Each method opens
' DB if it is closed, reuses cmd, and closes DB in Finally, so the connection is closed after
' every call whatever its state before. Errors reach the caller as a plain Exception whose message
' prefix tells database faults from other faults.
Imports System.Data.OleDb

Partial Public Class NF1Entrada

    ''' <summary>
    ''' Fills the header fields from the matching TORROREXNota1 row. Only when that row exists does
    ''' it add a table named TabItens, holding the item rows, to DataSetItens. When no row matches,
    ''' every field keeps its earlier value, the two type flags included, and no table is added. If
    ''' DataSetItens already holds a TabItens table, Tables.Add throws, and the caller receives that
    ''' as a "Mensagem do Processamento" exception.
    ''' </summary>
    Public Sub PopulaDadosGeralNF(ByRef DataSetItens As DataSet)
        Dim ok As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "select * from TORROREXNota1"
            SQL += " where CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            ' Val keeps only the leading numeric part of Numero, so "00123" filters on 123 and a
            ' non-numeric value filters on 0.
            SQL += " and Numero  = " & Val(Numero)
            SQL += " and Serie = " & Funcoes.aspas(Serie)
            SQL += " and CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' Only the first row read is used; any further row with the same key values is
            ' ignored.
            If RS.Read Then
                DataEmissao = Format(RS("DataEmissao"), "dd/MM/yyyy")

                ' A null date becomes the empty mask "__/__/____", which has the same
                ' ten-character shape as a formatted date.
                If IsDBNull(RS("DataEntradaSaida")) = False Then
                    DataEntradaSaida = Format(RS("DataEntradaSaida"), "dd/MM/yyyy")
                Else
                    DataEntradaSaida = "__/__/____"
                End If

                If IsDBNull(RS("DataEntradaSaidaApuracao")) = False Then
                    DataEntradaSaidaApuracao = Format(RS("DataEntradaSaidaApuracao"), "dd/MM/yyyy")
                Else
                    DataEntradaSaidaApuracao = "__/__/____"
                End If

                ' Entry is tested first, so a row marked "X" in both columns sets only
                ' TipoEntrada. Both flags are cleared first, so no value from an earlier load
                ' stays in place.
                TipoEntrada = False
                TipoSaida = False
                If RS("TipoEntrada").ToString.Trim = "X" Then
                    TipoEntrada = True
                ElseIf RS("TipoSaida").ToString.Trim = "X" Then
                    TipoSaida = True
                End If

                C500_COD_CONS = RS("COD_CONS").ToString.Trim

                ' CFOP and NaturezaOperacao are upper-cased as well as trimmed; the other text
                ' fields keep their stored case.
                CFOP = RS("CFOP").ToString.Trim.ToUpper
                NaturezaOperacao = RS("NaturezaOperacao").ToString.Trim.ToUpper
                ' A blank ModeloDocumento is read as "01". IIf evaluates both branches, which does
                ' no harm here because both only read the column.
                ModeloDocumento = IIf(RS("ModeloDocumento").ToString.Trim.Length = 0, "01", RS("ModeloDocumento").ToString.Trim)
                EmitenteTransp = RS("EmitenteTransp").ToString.Trim
                ComandoNFP = RS("ComandoNFP").ToString.Trim
                MotivoCancelamento = RS("MotivoCancelamento").ToString.Trim
                CondicaoPagto = RS("CondicaoPagto").ToString.Trim
                CnpjCpf = RS("CnpjCpf").ToString.Trim
                RazaoSocial = RS("RazaoSocial").ToString.Trim
                Endereco = RS("Endereco").ToString.Trim
                Nro = RS("Nro").ToString.Trim
                Bairro = RS("Bairro").ToString.Trim
                Cidade = RS("Cidade").ToString.Trim
                CEP = RS("CEP").ToString.Trim
                IE = RS("IE").ToString.Trim
                IESubst = RS("IESubst").ToString.Trim
                UF = RS("UF").ToString.Trim
                ' The pattern "###########0.00" gives at least one integer digit and exactly two
                ' decimals. For example, 1234.5 becomes "1234.50" and 0 becomes "0.00", with the
                ' current culture's decimal separator. The result is text, not a number.
                BaseICMS = Format(RS("BaseICMS"), "###########0.00")
                BaseICMSSubs = Format(RS("BaseICMSSubs"), "###########0.00")
                ValorICMS = Format(RS("ValorICMS"), "###########0.00")
                ValorICMSSubs = Format(RS("ValorICMSSubs"), "###########0.00")
                TotalProduto = Format(RS("TotalProduto"), "###########0.00")
                TotalIPI = Format(RS("TotalIPI"), "###########0.00")
                ' These columns go through text first. Commas become dots because Val reads only a
                ' dot as the decimal point: "12,5" gives 12.5 rather than 12. Empty or null text
                ' gives 0 instead of reaching Format as DBNull.
                TotalPIS = Format(Val(RS("TotalPIS").ToString.Replace(",", ".")), "###########0.00")
                TotalCOFINS = Format(Val(RS("TotalCOFINS").ToString.Replace(",", ".")), "###########0.00")
                TotalPISServicos = Format(Val(RS("TotalPISServicos").ToString.Replace(",", ".")), "###########0.00")
                TotalCOFINSServicos = Format(Val(RS("TotalCOFINSServicos").ToString.Replace(",", ".")), "###########0.00")
                ValorFrete = Format(RS("ValorFrete"), "###########0.00")
                ValorSeguro = Format(RS("ValorSeguro"), "###########0.00")
                ValorOutras = Format(RS("ValorOutras"), "###########0.00")
                Desconto = Format(RS("Desconto"), "###########0.00")
                ValorTotal = Format(RS("ValorTotal"), "###########0.00")
                ' A null ValorTotalManual is shown as "0.00".
                ValorTotalManual = Format(IIf(IsDBNull(RS("ValorTotalManual")), 0, RS("ValorTotalManual")), "###########0.00")
                TotalServicos = Format(Val(RS("TotalServicos").ToString.Replace(",", ".")), "###########0.00")
                ' The ISS rate uses "#0.00", so 5 gives "5.00"; the ISS amount on the next line
                ' keeps the wide money pattern.
                ISS = Format(Val(RS("ISS").ToString.Replace(",", ".")), "#0.00")
                ValorISS = Format(Val(RS("ValorISS").ToString.Replace(",", ".")), "###########0.00")
                Suframa = RS("Suframa").ToString.Trim
                Transportador = RS("Transportador").ToString.Trim
                EnderecoTransp = RS("EnderecoTransp").ToString.Trim
                UFTransp = RS("UFTransp").ToString.Trim
                PlacaTransp = RS("PlacaTransp").ToString.Trim
                ANTTPlaca = RS("ANTTPlaca").ToString.Trim
                UFPlaca = RS("UFPlaca").ToString.Trim
                CGCTransp = RS("CGCTransp").ToString.Trim
                IETransp = RS("IETransp").ToString.Trim
                CidadeTransp = RS("CidadeTransp").ToString.Trim
                QtdeVolume = RS("QtdeVolume").ToString.Trim
                NumeroVolume = RS("NumeroVolume").ToString.Trim
                EspecieVolume = RS("EspecieVolume").ToString.Trim
                ' Weights keep three decimals, so "12,3" becomes 12.3 and then "12.300".
                PesoLiquido = Format(Val(RS("PesoLiquido").ToString.Trim.Replace(",", ".")), "#####0.000")
                PesoBruto = Format(Val(RS("PesoBruto").ToString.Trim.Replace(",", ".")), "#####0.000")
                MarcaVolume = RS("MarcaVolume").ToString.Trim
                ObsFisco = RS("ObsFisco").ToString.Trim
                CodObsFisco = RS("CodObsFisco").ToString.Trim
                ObsContribuinte = RS("ObsContribuinte").ToString.Trim
                CodigoCidade = RS("CodigoCidade").ToString.Trim
                Complemento = RS("Complemento").ToString.Trim
                Telefone = RS("Telefone").ToString.Trim
                IndicadorPagto = RS("IndicadorPagto").ToString.Trim
                CodigoPais = RS("CodigoPais").ToString.Trim
                Pais = RS("Pais").ToString.Trim
                BaseIRRF = Format(Val(RS("BaseIRRF").ToString.Replace(",", ".")), "###########0.00")
                ValorRetidoIRRF = Format(Val(RS("ValorRetidoIRRF").ToString.Replace(",", ".")), "###########0.00")
                ValorRetidoPIS = Format(Val(RS("ValorRetidoPIS").ToString.Replace(",", ".")), "###########0.00")
                ValorRetidoCOFINS = Format(Val(RS("ValorRetidoCOFINS").ToString.Replace(",", ".")), "###########0.00")
                ValorRetidoCSLL = Format(Val(RS("ValorRetidoCSLL").ToString.Replace(",", ".")), "###########0.00")
                BaseRetidoPrev = Format(Val(RS("BaseRetidoPrev").ToString.Replace(",", ".")), "###########0.00")
                ValorRetidoPrev = Format(Val(RS("ValorRetidoPrev").ToString.Replace(",", ".")), "###########0.00")
                LogAlteracao = RS("LogAlteracao").ToString.Trim
                C112_COD_DA = RS("C112_COD_DA").ToString.Trim
                C112_UF = RS("C112_UF").ToString.Trim
                C112_NUM_DA = RS("C112_NUM_DA").ToString.Trim
                C112_DT_VCTO = RS("C112_DT_VCTO").ToString.Trim
                C112_DT_PGTO = RS("C112_DT_PGTO").ToString.Trim
                ' The C112 date fields stay as raw trimmed text and are not reformatted like the
                ' header dates; only the amount is normalised.
                C112_VL_DA = Format(Val(RS("C112_VL_DA").ToString().Replace(",", ".")), "###########0.00")
                C112_COD_AUT = RS("C112_COD_AUT").ToString.Trim

                Faturas = RS("Faturas").ToString.Trim

                C113_IND_OPER = RS("C113_IND_OPER").ToString.Trim
                C113_IND_EMIT = RS("C113_IND_EMIT").ToString.Trim
                C113_COD_MOD = RS("C113_COD_MOD").ToString.Trim
                C113_COD_PART = RS("C113_COD_PART").ToString.Trim
                C113_SER = RS("C113_SER").ToString.Trim
                C113_SUB = RS("C113_SUB").ToString.Trim
                C113_NUM_DOC = RS("C113_NUM_DOC").ToString.Trim
                C113_DT_DOC = RS("C113_DT_DOC").ToString.Trim
                C500_COD_CONS = RS("COD_CONS").ToString.Trim

                Faturas = RS("Faturas").ToString.Trim

                ' The header reader must be closed before the item query runs. The connection can
                ' hold only one open OleDbDataReader at a time, so the next ExecuteReader would
                ' otherwise throw.
                RS.Close()

                ' Columns are added by name only, so each one is a String column and every item
                ' value, amounts included, is stored as formatted text. The fill loop addresses
                ' columns by name, so the order they are added in does not matter.
                Dim DataTable As New DataTable("TabItens")
                Dim Row As DataRow

                DataTable.Columns.Add("TipoItem")
                DataTable.Columns.Add("CodigoProduto")

                DataTable.Columns.Add("Descricao")
                DataTable.Columns.Add("UsoNFEntrada")
                DataTable.Columns.Add("NCM")
                DataTable.Columns.Add("Unidade")
                DataTable.Columns.Add("Qtde")
                DataTable.Columns.Add("ValUni")
                DataTable.Columns.Add("ValTot")
                DataTable.Columns.Add("LiminarEnergia")
                DataTable.Columns.Add("CFOPItem")
                DataTable.Columns.Add("OrigemMercadoria")
                DataTable.Columns.Add("Tributacao")
                DataTable.Columns.Add("ICMS")
                DataTable.Columns.Add("IcmsSubs")
                DataTable.Columns.Add("ValorBaseICMS")
                DataTable.Columns.Add("ValorICMS")
                DataTable.Columns.Add("ValorBaseICMSSubs")
                DataTable.Columns.Add("ValorICMSSubs")
                DataTable.Columns.Add("TributacaoIPI")
                DataTable.Columns.Add("IPI")
                DataTable.Columns.Add("ValorIPI")
                DataTable.Columns.Add("ISS")
                DataTable.Columns.Add("ValorISS")
                DataTable.Columns.Add("SitTribISSQN")
                DataTable.Columns.Add("CodigoServicoISS")
                DataTable.Columns.Add("RateioOutras")
                DataTable.Columns.Add("ValorFreteItem")
                DataTable.Columns.Add("ValorSeguroItem")
                DataTable.Columns.Add("ValorOutrasItem")
                DataTable.Columns.Add("DescontoItem")
                DataTable.Columns.Add("TributacaoPIS")
                DataTable.Columns.Add("PIS")
                DataTable.Columns.Add("ValorPIS")
                DataTable.Columns.Add("TributacaoCOFINS")
                DataTable.Columns.Add("COFINS")
                DataTable.Columns.Add("ValorCOFINS")

                DataTable.Columns.Add("Tanques")
                DataTable.Columns.Add("veicProd_tpOp")
                DataTable.Columns.Add("veicProd_UF")
                DataTable.Columns.Add("veicProd_CNPJ")
                DataTable.Columns.Add("veicProd_chassi")


                ' Items are selected with the same four key values as the header, so every item
                ' belongs to the row just read.
                SQL = "select * from TORROREXNota1Item "
                SQL += " where CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
                SQL += " and Numero  = " & Val(Numero)
                SQL += " and Serie = " & Funcoes.aspas(Serie)
                SQL += " and CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                ' Each item row becomes one DataRow, in the order the reader returns them. With no
                ' items, the table is still added, but empty.
                Do While RS.Read
                    Row = DataTable.NewRow

                    Row("TipoItem") = RS("TipoItem").ToString.Trim
                    Row("CodigoProduto") = RS("CodigoProduto").ToString.Trim
                    Row("OrigemMercadoria") = RS("OrigemMercadoria").ToString.Trim
                    Row("Tributacao") = RS("Tributacao").ToString.Trim
                    Row("Descricao") = RS("Descricao").ToString.Trim
                    Row("Unidade") = RS("Unidade").ToString.Trim
                    ' Quantity and unit price keep four decimals, so 2 units at 10.5 become
                    ' "2.0000" and "10.5000", while the line total keeps two decimals.
                    Row("Qtde") = Format(RS("Qtde"), "######0.0000")
                    Row("ValUni") = Format(RS("ValUni"), "##########0.0000")
                    Row("ValTot") = Format(RS("ValTot"), "###########0.00")
                    ' An empty LiminarEnergia is stored as "0.00". A null also reaches this
                    ' branch, because ToString gives an empty string for it.
                    Row("LiminarEnergia") = Format(IIf(RS("LiminarEnergia").ToString = "", 0, RS("LiminarEnergia")), "###########0.00")
                    Row("CFOPItem") = RS("CFOPItem").ToString.Trim

                    Row("ValorBaseICMS") = Format(Val(RS("ValorBaseICMS").ToString.Replace(",", ".")), "###########0.00")
                    Row("ICMS") = Format(Val(RS("ICMS").ToString.Trim.Replace(",", ".")), "#0.00")
                    Row("ValorICMS") = Format(Val(RS("ValorICMS").ToString.Replace(",", ".")), "###########0.00")

                    Row("ValorBaseICMSSubs") = Format(Val(RS("ValorBaseICMSSubs").ToString.Replace(",", ".")), "###########0.00")
                    ' The column was added as "IcmsSubs". Column lookup by name in a DataTable
                    ' ignores case when only one column matches, so this line fills that column.
                    Row("ICMSSubs") = Format(Val(RS("ICMSSubs").ToString.Trim.Replace(",", ".")), "#0.00")
                    Row("ValorICMSSubs") = Format(Val(RS("ValorICMSSubs").ToString.Replace(",", ".")), "###########0.00")

                    ' A blank tax code is replaced by a fixed default: "53" for IPI here, and "49"
                    ' for PIS and COFINS below.
                    Row("TributacaoIPI") = IIf(RS("TributacaoIPI").ToString.Trim.Length = 0, "53", RS("TributacaoIPI").ToString.Trim)
                    ' The IPI rate and amount are formatted straight from the column value,
                    ' without the comma-to-dot step used for ICMS.
                    Row("IPI") = Format(RS("IPI"), "#0.00")
                    Row("ValorIPI") = Format(RS("ValorIPI"), "###########0.00")

                    ' The item ISS rate uses the two-decimal money pattern, unlike the header's
                    ' "#0.00". Both patterns give "5.00" for 5.
                    Row("ISS") = Format(Val(RS("ISS").ToString.Replace(",", ".")), "###########0.00")
                    Row("ValorISS") = Format(Val(RS("ValorISS").ToString.Replace(",", ".")), "###########0.00")
                    Row("SitTribISSQN") = RS("SitTribISSQN").ToString.Trim
                    Row("CodigoServicoISS") = RS("CodigoServicoISS").ToString.Trim
                    Row("UsoNFEntrada") = RS("UsoNFEntrada").ToString.Trim
                    Row("NCM") = RS("NCM").ToString.Trim
                    Row("RateioOutras") = RS("RateioOutras").ToString.Trim
                    Row("ValorFreteItem") = Format(Val(RS("ValorFreteItem").ToString.Replace(",", ".")), "###########0.00")
                    Row("ValorSeguroItem") = Format(Val(RS("ValorSeguroItem").ToString.Replace(",", ".")), "###########0.00")
                    Row("ValorOutrasItem") = Format(Val(RS("ValorOutrasItem").ToString.Replace(",", ".")), "###########0.00")
                    Row("DescontoItem") = Format(Val(RS("DescontoItem").ToString.Replace(",", ".")), "###########0.00")

                    Row("TributacaoPIS") = IIf(RS("TributacaoPIS").ToString.Trim.Length = 0, "49", RS("TributacaoPIS").ToString.Trim)
                    ' PIS and COFINS rates keep four decimals, so 1.65 becomes "1.6500".
                    Row("PIS") = Format(Val(RS("PIS").ToString.Replace(",", ".")), "###########0.0000")
                    Row("ValorPIS") = Format(Val(RS("ValorPIS").ToString.Replace(",", ".")), "###########0.00")
                    Row("TributacaoCOFINS") = IIf(RS("TributacaoCOFINS").ToString.Trim.Length = 0, "49", RS("TributacaoCOFINS").ToString.Trim)
                    Row("COFINS") = Format(Val(RS("COFINS").ToString.Replace(",", ".")), "###########0.0000")
                    Row("ValorCOFINS") = Format(Val(RS("ValorCOFINS").ToString.Replace(",", ".")), "###########0.00")

                    Row("Tanques") = RS("Tanques").ToString.Trim
                    Row("veicProd_tpOp") = RS("veicProd_tpOp").ToString.Trim
                    Row("veicProd_UF") = RS("veicProd_UF").ToString.Trim
                    Row("veicProd_CNPJ") = RS("veicProd_CNPJ").ToString.Trim
                    Row("veicProd_chassi") = RS("veicProd_chassi").ToString.Trim


                    DataTable.Rows.Add(Row)
                Loop
                RS.Close()
                ' The table is added only after every row is in, so an error inside the loop
                ' leaves the caller's DataSet without a TabItens table.
                DataSetItens.Tables.Add(DataTable)
                RS.Close()
            End If
        Catch DBErr As OleDbException
            ' Only the message is kept and the original exception is not attached as an inner
            ' exception, so callers see neither its type nor its stack. This catch must stay above
            ' the general one, because a catch for Exception placed first would also take
            ' OleDbException.
            Throw New Exception("Aviso do Banco de Dados: " & DBErr.Message)
        Catch Err As Exception
            Throw New Exception("Mensagem do Processamento: " & Err.Message)
        Finally
            ' This closes the connection even if it was open on entry, so a caller that opened DB
            ' beforehand finds it closed afterwards.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads only DataEmissao from the matching row into DataEmissaoPesquisa, as the column's raw
    ''' ToString text rather than the dd/MM/yyyy form used above. The field DataEmissao is cleared
    ''' whatever the result. The parameter is left as passed when no row matches, so a caller must
    ''' preset it to tell that case apart.
    ''' </summary>
    Public Sub PesquisaNota(ByRef DataEmissaoPesquisa As String)
        DataEmissao = ""
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "select DataEmissao from TORROREXNota1"
            SQL += " where CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL += " and Numero  = " & Val(Numero)
            SQL += " and Serie = " & Funcoes.aspas(Serie)
            SQL += " and CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                ' A null DataEmissao comes back as an empty string, which the caller cannot tell
                ' apart from a missing row unless it preset the parameter to something else.
                DataEmissaoPesquisa = RS("DataEmissao").ToString
            End If
            RS.Close()
        Catch DBErr As OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & DBErr.Message)
        Catch Err As Exception
            Throw New Exception("Mensagem do Processamento: " & Err.Message)
        Finally
            ' As in PopulaDadosGeralNF, DB is closed here whether or not it was open before the
            ' call.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

End Class

' Loads fiscal note (nota fiscal) data from the TORROREXNota1 tables through one shared OleDb
' connection and command, both for a listing grid and for the full detail of a single note.
' PopulaGridNotas builds a filtered SELECT and binds its result to a DataGridView.
' PopulaDadosGeralNF reads one header row into the public string fields, then emitter data and
' stored XML, fills the fatura and ECF grids, and writes item rows and optional tank rows as
' tables into the caller's DataSets. Before that call the caller sets Numero, Serie and, when
' used, CNPJCPFEmitente and ChaveAcessoNFE; the method does not set the connection string itself.
' The Retorna* functions append fixed observation texts to a given text, and
' InverteProdutosOriginalMaisPLU rewrites product codes inside an XML string using the item table.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Xml

Partial Public Class ArquivoNF1

    ''' <summary>
    ''' Supplies aspas, SQLDate, ParseCharXML, ARCHIVE_XMLNFE and the grid formatters used below;
    ''' every text column read into a field passes through its ParseCharXML together with the
    ''' caller's Trocar flag.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Single connection shared by every query of the instance. PopulaGridNotas assigns its
    ''' ConnectionString on each call, while PopulaDadosGeralNF only opens it if closed, so the
    ''' string must already be set by then. Both methods close it in Finally, which keeps it closed
    ''' between calls; an OleDbConnection refuses a new ConnectionString while open.
    ''' </summary>
    Public DB As New OleDbConnection
    ''' <summary>
    ''' Reused command, bound to DB once in the constructor; each query only swaps CommandText. It
    ''' is also handed to Funcoes.ARCHIVE_XMLNFE while the connection is open.
    ''' </summary>
    Dim cmd As New OleDbCommand
    ''' <summary>
    ''' Reader of the current query. Only one is kept at a time: each reader is closed before the
    ''' shared command runs the next ExecuteReader.
    ''' </summary>
    Dim RS As OleDbDataReader
    ''' <summary>
    ''' Text of the query being built; the first assignment of each query resets it and the
    ''' following lines extend it with +=.
    ''' </summary>
    Dim SQL As String = ""

    Public CaixaEntrada As String
    ''' <summary>
    ''' Numero and Serie identify the note PopulaDadosGeralNF loads, so the caller sets them first.
    ''' Numero passes through Val in the SQL, so "00045" and "45" select the same note.
    ''' </summary>
    Public Numero As String
    Public Serie As String
    ''' <summary>
    ''' Used as a filter when CNPJCPFEmitente is set; after a successful load it holds the trimmed
    ''' value from the row, and that value keys the RFDNFE lookup and the XML retrieval.
    ''' </summary>
    Public ChaveAcessoNFE As String
    '
    '  Campos gravados na leitura das Nota Fiscais Eletronicas
    '
    Public CNPJCPFEmitente As String = ""
    ''' <summary>
    ''' CNPJCPFEmitente is both an input filter and an output: on the NF-e path it and the emitter
    ''' fields below are overwritten from RFDNFE, and on any other path they keep whatever they
    ''' already held.
    ''' </summary>
    Public RazaoSocialEmitente As String = ""
    Public EnderecoEmitente As String = ""
    Public NroEmitente As String = ""
    Public ComplementoEmitente As String = ""
    Public BairroEmitente As String = ""
    Public CodigoCidadeEmitente As String = ""
    Public CidadeEmitente As String = ""
    Public UFEmitente As String = ""
    Public CEPEmitente As String = ""
    Public IEEmitente As String = ""
    ''' <summary>
    ''' Holds a display label, not the stored code: blank or "N", "I" and "V" are turned into text,
    ''' and any other code is kept as read.
    ''' </summary>
    Public StatusConsultaNFe As String = ""
    Public UsuarioConsultaNFe As String = ""
    Public IdentificacaoUsuarioConsultaNFe As String = ""
    Public IdentificacaoUsuarioImpSPED As String = ""
    Public DataHoraConsultaNFe As String = ""
    Public Telefone As String = ""
    ''' <summary>
    ''' Fatura list held as one string; on the NF-e path an empty value is rebuilt from the XML, and
    ''' this string is what FaturaFormataDataGridFaturas renders into the grid.
    ''' </summary>
    Public Faturas As String = ""
    Public DuplicataValidada As String = ""
    ''' <summary>
    ''' Cupons string read outside NFP mode and rendered into the ECF grid by
    ''' FormataDataGridECFCupons right after it is read.
    ''' </summary>
    Public ECFCupons As String = ""
    Public NFEReferenciadas As String = ""
    Public FoiDevolConsumidor As String = ""
    '
    '  Cabecalho
    '
    Public Bairro As String = ""
    ''' <summary>
    ''' Header values are all kept as strings: amounts through Format patterns such as
    ''' "###########0.00", so 1234.5 becomes "1234.50" with the current culture's decimal separator,
    ''' and dates as dd/MM/yyyy.
    ''' </summary>
    Public BaseICMS As String = ""
    Public BaseICMSSubs As String = ""
    Public CEP As String = ""
    Public CFOP As String = ""
    Public CGCTransp As String = ""
    Public Cidade As String = ""
    Public CidadeTransp As String = ""
    Public CnpjCpf As String = ""
    Public ComandoNFP As String = ""
    Public CondicaoPagto As String = ""
    Public DataEmissao As String = ""
    ''' <summary>
    ''' Shows the blank mask "__/__/____" when the column is null or holds the sentinel date tested
    ''' during the load.
    ''' </summary>
    Public DataEntradaSaida As String = ""
    Public Desconto As String = ""
    Public EmitenteTransp As String = ""
    Public DestinatarioTransp As String = ""
    Public TerceirosTransp As String = ""
    Public SemFreteTransp As String = ""
    ''' <summary>
    ''' The four FCP fields are sums over item rows: each item adds its vBCFCP, vBCFCPST, vFCP or
    ''' vFCPST to the field's current value, and they are only formatted to two decimals after the
    ''' item loop.
    ''' </summary>
    Public BaseICMSFCP As String = ""
    Public BaseICMSSubsFCP As String = ""
    Public ValorICMSFCP As String = ""
    Public ValorICMSSubsFCP As String = ""

    Public Endereco As String = ""
    Public EnderecoTransp As String = ""
    Public EspecieVolume As String = ""
    Public IE As String = ""
    Public IESubst As String = ""
    Public IETransp As String = ""
    Public ISS As String = ""
    Public MarcaVolume As String = ""
    Public MotivoCancelamento As String = ""
    Public NaturezaOperacao As String = ""
    Public Nro As String = ""
    Public NumeroVolume As String = ""
    Public ObsContribuinte As String = ""
    Public ObsFisco As String = ""
    Public CodObsFisco As String = ""
    Public PesoBruto As String = ""
    Public PesoLiquido As String = ""
    Public PlacaTransp As String = ""
    Public ANTTPlaca As String = ""
    Public QtdeVolume As String = ""
    Public RazaoSocial As String = ""
    ''' <summary>
    ''' Set from the X marks of the header row. TipoEntrada also decides whether the conversion-rule
    ''' columns, the product join and the tank table are used.
    ''' </summary>
    Public TipoEntrada As Boolean
    Public TipoSaida As Boolean
    Public TotalIPI As String = ""
    Public TotalProduto As String = ""
    Public TotalServicos As String = ""
    Public Transportador As String = ""
    Public FlagIPInoICMS As String = ""
    Public ConsiderarExcessaoSubstTrib As String = ""
    Public ConsiderarICMSBaseReduzida As String = ""
    Public UF As String = ""
    Public UFPlaca As String = ""
    Public UFTransp As String = ""
    Public ValorFrete As String = ""
    Public ValorICMS As String = ""
    Public ValorICMSSubs As String = ""
    Public vICMSDeson As String = ""
    Public ValorISS As String = ""
    Public ValorOutras As String = ""
    Public ValorOutrasTotal As String = ""
    Public ValorSeguro As String = ""
    Public ValorTotal As String = ""
    Public NumeroNFE As String = ""
    Public CodigoCidade As String = ""
    Public Complemento As String = ""
    Public IndicadorPagto As String = ""
    Public FinalidadeNFE As String = ""
    ''' <summary>
    ''' Read only outside NFP mode; an empty column becomes "2".
    ''' </summary>
    Public flagIBPT As String = ""
    Public CodigoPais As String = ""
    Public Pais As String = ""
    Public Suframa As String = ""
    Public SuframaICMS As String = ""
    Public SuframaIPI As String = ""
    Public SuframaAliqBonif As String = ""
    Public SuframaAliqDescSefaz As String = ""
    Public SuframaAliqDescPISCofins As String = ""
    Public SuframaValBonif As String = ""
    Public SuframaValDescSefaz As String = ""
    Public SuframaValDescPISCofins As String = ""
    Public RetiradaCNPJ As String = ""
    Public RetiradaEndereco As String = ""
    Public RetiradaNro As String = ""
    Public RetiradaComplemento As String = ""
    Public RetiradaBairro As String = ""
    Public RetiradaCodigoCidade As String = ""
    Public RetiradaCidade As String = ""
    Public RetiradaUF As String = ""
    Public EntregaCNPJ As String = ""
    Public EntregaEndereco As String = ""
    Public EntregaNro As String = ""
    Public EntregaComplemento As String = ""
    Public EntregaBairro As String = ""
    Public EntregaCodigoCidade As String = ""
    Public EntregaCidade As String = ""
    Public EntregaUF As String = ""
    Public ExportaUF As String = ""
    Public ExportaLocal As String = ""
    ''' <summary>
    ''' Not read from the table: it is computed after the header as the sum of the retained IRRF,
    ''' PIS, COFINS, CSLL and Prev amounts.
    ''' </summary>
    Public TotalRetencoes As String = ""
    Public BaseIRRF As String = ""
    Public ValorRetidoIRRF As String = ""
    Public ValorRetidoPIS As String = ""
    Public ValorRetidoCOFINS As String = ""
    Public ValorRetidoCSLL As String = ""
    Public BaseRetidoPrev As String = ""
    Public ValorRetidoPrev As String = ""
    Public TotalPIS As String = ""
    Public TotalPISST As String = ""
    Public TotalCOFINS As String = ""
    Public TotalCOFINSST As String = ""
    Public TotalPISServicos As String = ""
    Public TotalPISServicosST As String = ""
    Public TotalCOFINSServicos As String = ""
    Public TotalCOFINSServicosST As String = ""
    Public vTotTrib As String = ""

    Public TotalValorBaseII As String = ""
    Public TotalValorDespAdu As String = ""
    Public TotalValorII As String = ""
    Public TotalValorIOFII As String = ""
    '
    '  Itens
    '
    Public TipoItem As String = ""
    Public EAN As String = ""
    Public NCM As String = ""
    Public CFOPItem As String = ""
    Public ContaDebito As String = ""
    Public Descricao As String = ""
    Public OrigemMercadoria As String = ""
    Public Tributacao As String = ""
    Public ICMS As String = ""
    Public AliqIVA As String = ""
    Public IcmsSubs As String = ""
    Public ReducaoBaseICMS As String = ""
    Public TributacaoIPI As String = ""
    Public IPI As String = ""
    Public TributacaoPIS As String = ""
    Public PIS As String = ""
    Public TributacaoCOFINS As String = ""
    Public COFINS As String = ""
    Public Qtde As String = ""
    Public Sequencial As String = ""
    Public Unidade As String = ""
    Public ValorIPI As String = ""
    Public ValTot As String = ""
    Public ValUni As String = ""
    Public FCI As String = ""
    Public Email As String = ""
    Public CodigoServicoISS As String = ""
    Public SitTribISSQN As String = ""
    '
    '  Observacoes
    '
    Public C112_COD_DA As String = ""
    ''' <summary>
    ''' Read only on the NF-e path, where the header query adds these columns; the two C112 dates
    ''' are assigned only for non-null columns, so a null keeps the earlier text.
    ''' </summary>
    Public C112_UF As String = ""
    Public C112_NUM_DA As String = ""
    Public C112_DT_VCTO As String = ""
    Public C112_DT_PGTO As String = ""
    Public C112_VL_DA As String = ""
    Public C112_COD_AUT As String = ""
    Public C112_COD_REC As String = ""
    Public C112_VL_TOT_DA As String = ""
    Public C112_VL_MULTA_DA As String = ""
    Public C112_VL_JUROS_DA As String = ""

    Public DataEntradaSaidaApuracao As String = ""
    Public EmitenteSNac As String = ""
    ''' <summary>
    ''' Raw XML text of the note. It is cleared and refetched only on the NF-e path; on any other
    ''' path it keeps its current content, which is still loaded and searched for IEST.
    ''' </summary>
    Public ConteudoXML As String = ""
    Public ConsultaCadEmitXML As String = ""

    ''' <summary>
    ''' Filled together with the emitter fields from the RFDNFE row, as trimmed text.
    ''' </summary>
    Public cSit As String = ""
    Public ProcEmi As String = ""
    Public indCredNFe As String = ""

    Public IndPres As String = ""
    Public IndFinal As String = ""



    ''' <summary>
    ''' Binds the shared command to the shared connection once; both objects live as long as the
    ''' instance, so later ConnectionString changes on DB apply to cmd without rebinding.
    ''' </summary>
    Public Sub New()
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' Fills the grid with table "Tabela" of one query over TORROREXNota1. A specific Serie plus
    ''' Numero overrides any date filter, and both must be non-empty.
    ''' </summary>
    Public Sub PopulaGridNotas(ByRef DataGridView1 As DataGridView,
                          ByVal Competencia As DateTimePicker,
                          ByVal NFP As Boolean,
                          ByVal MySettingsNotaFiscalSQL As String,
                          ByVal MySettingsCaixaEntradaCorrente As String,
                          ByVal SerieEspecifico As String,
                          ByVal NumeroEspecifico As String,
                          ByVal ExecutandoRaldaTor As Boolean,
                          ByVal DataInicio As String,
                          ByVal DataFinal As String,
                          ByVal MySettingsConnectionStringDBCentralizador As String,
                          Optional ByVal TipoMovimento As String = "")

        ' The grid reset and the query run inside one Try, so any failure, Fill included, reaches
        ' the caller as a new Exception that carries only a prefixed message.
        Try
            ' The DataSource is detached before Rows.Clear because a bound DataGridView refuses to
            ' clear its rows; columns are cleared too, so the new result set defines them afresh.
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.Columns.Clear()

            ' A new connection string is only accepted on a closed connection; the Finally below
            ' leaves it closed for the next call.
            DB.ConnectionString = MySettingsConnectionStringDBCentralizador
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Base column list. NFP mode with the "S" setting and ExecutandoRaldaTor adds a model
            ' label, emitter, NFE number and access key, and ValorTotal always closes the list.
            SQL = "select Serie,"
            SQL += "Numero,"
            SQL += "DataEmissao,"
            SQL += "DataEntradaSaida,"
            SQL += "CnpjCpf,"
            SQL += "RazaoSocial"
            ' The extra columns need all three conditions; the empty Else branches add nothing.
            If NFP = True Then
                If MySettingsNotaFiscalSQL = "S" Then
                    If ExecutandoRaldaTor Then
                        ' Unknown ModeloDocumento codes fall through to an empty label, and isnull
                        ' turns null NumeroNFE and ChaveAcessoNFE into 0 and ''.
                        SQL += ", Modelo = case ModeloDocumento "
                        SQL += " when '01' then '01 - Nota Fiscal'"
                        SQL += " when '06' then '06 - NF/Cta. Energ. Eletr'"
                        SQL += " when '07' then '07 - NF Serv. Transp.'"
                        SQL += " when '08' then '08 - CTRC'"
                        SQL += " when '21' then '21 - NF Serv. Comunic.'"
                        SQL += " when '22' then '22 - NF Serv. Telecom.'"
                        SQL += " when '28' then '28 - NF/Cta. Gás'"
                        SQL += " when '29' then '29 - NF/Cta. Água'"
                        SQL += " else '' end "
                        SQL += ", CNPJCPFEmitente"
                        SQL += ", NumeroNFE = isnull(NumeroNFE,0)"
                        SQL += ", ChaveAcessoNFE = isnull(ChaveAcessoNFE,'')"
                    End If
                Else
                End If
            Else
            End If
            SQL += ", ValorTotal "
            ' The "S" setting selects SQL Server syntax: the (nolock) hint here, plus isnull and
            ' the CaixaEntrada filter further down; other settings get plain SQL.
            If MySettingsNotaFiscalSQL = "S" Then
                SQL += " from TORROREXNota1 (nolock)"
            Else
                SQL += " from TORROREXNota1 "
            End If
            ' A specific note applies only when both Serie and Numero are non-blank after Trim,
            ' and then no date filter is added. Val keeps the leading number, so "12a" queries
            ' Numero = 12.
            If Not SerieEspecifico.Trim.Length = 0 And Not NumeroEspecifico.Trim.Length = 0 Then
                SQL += " where Numero  = " & Val(NumeroEspecifico.Trim)
                SQL += " and Serie     = " & Funcoes.aspas(SerieEspecifico.Trim)
            Else
                ' If either end of the range is blank, the month of the Competencia picker is used
                ' instead; a picker set in March filters month(DataEmissao) = 3 of the picker's
                ' year.
                If DataInicio.Trim.Length = 0 Or DataFinal.Trim.Length = 0 Then
                    SQL += " where year(DataEmissao) = " & Competencia.Value.Year
                    SQL += " and month(DataEmissao) = " & Competencia.Value.Month
                Else
                    ' With a full range, exits ("S") always filter on DataEmissao. Other movements
                    ' on the "S" setting use DataEntradaSaida, falling back to DataEmissao when it
                    ' is null. Both ends are inclusive and rendered by Funcoes.SQLDate.
                    If TipoMovimento = "S" Then
                        SQL += " where DataEmissao >= " & Funcoes.SQLDate(DataInicio, MySettingsNotaFiscalSQL, "date")
                        SQL += " and DataEmissao <= " & Funcoes.SQLDate(DataFinal, MySettingsNotaFiscalSQL, "date")
                    Else
                        If MySettingsNotaFiscalSQL = "S" Then
                            SQL += " where isnull(DataEntradaSaida, DataEmissao) >= " & Funcoes.SQLDate(DataInicio, MySettingsNotaFiscalSQL, "date")
                            SQL += " and isnull(DataEntradaSaida, DataEmissao) <= " & Funcoes.SQLDate(DataFinal, MySettingsNotaFiscalSQL, "date")
                        Else
                            SQL += " where DataEmissao >= " & Funcoes.SQLDate(DataInicio, MySettingsNotaFiscalSQL, "date")
                            SQL += " and DataEmissao <= " & Funcoes.SQLDate(DataFinal, MySettingsNotaFiscalSQL, "date")
                        End If
                    End If
                End If
            End If
            ' Any non-blank TipoMovimento other than "S" filters on TipoEntrada, and a blank one
            ' adds no movement filter. This clause and the ones below start with "and", which
            ' works because every branch above has already written a where.
            If Not TipoMovimento.Trim.Length = 0 Then
                If TipoMovimento = "S" Then
                    SQL += " and TipoSaida = 'X'"
                Else
                    SQL += " and TipoEntrada = 'X'"
                End If
            End If
            ' Access-key filter by mode. Not NFP and not RaldaTor keeps null keys; not NFP with
            ' RaldaTor keeps non-null keys; NFP with RaldaTor keeps null or empty keys; NFP
            ' without RaldaTor adds no key filter.
            If Not NFP Then
                If Not ExecutandoRaldaTor Then
                    SQL += " and ChaveAcessoNFE is null"
                Else
                    SQL += " and ChaveAcessoNFE is not null"
                End If
            Else
                If ExecutandoRaldaTor Then
                    SQL += " and isnull(ChaveAcessoNFE,'') = ''"
                End If
            End If
            ' Only the "S" setting restricts the list to the current CaixaEntrada.
            If MySettingsNotaFiscalSQL = "S" Then
                SQL += " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            End If
            ' Ordering by serie and then numero gives the grid its row order.
            SQL += " order by serie, numero"
            cmd.CommandText = SQL
            Dim DS As New DataSet
            ' The adapter runs the shared command. The connection is already open, so Fill leaves
            ' it open and the Finally closes it.
            Dim DA As New OleDbDataAdapter
            DA.SelectCommand = cmd
            ' The result goes into table "Tabela", which DataMember names so the grid binds to
            ' that table of the DataSet.
            DA.Fill(DS, "Tabela")
            DataGridView1.DataSource = DS
            DataGridView1.DataMember = "Tabela"

        Catch ex As OleDbException
            ' Only the message text survives the rewrap. The prefix tells database errors apart
            ' from any other error.
            Throw New System.Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            ' Closes the connection whether the query succeeded or failed, so the next call can
            ' assign its connection string.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Loads one note by Numero and Serie, plus CaixaEntrada on the "S" setting, and plus emitter
    ''' and access key when CNPJCPFEmitente is set. When the header row exists it then fetches
    ''' emitter details and XML, fills the fatura and ECF grids, and adds a TabItens table to
    ''' DataSetItens. For entradas with rule names given, items are remapped through the conversion
    ''' rules and their PIS/COFINS recomputed. With NF-e data and tank marks, a TabTanques table
    ''' goes into DataSetTanques. Adding either table again to a DataSet that already holds it
    ''' throws.
    ''' </summary>
    Public Sub PopulaDadosGeralNF(ByRef DataSetTanques As DataSet,
                                  ByRef DataSetItens As DataSet,
                                  ByRef DataGridFaturas As DataGridView,
                                  ByRef DataGridECFCupons As DataGridView,
                                  ByVal NFP As Boolean,
                                  ByVal Trocar As Boolean,
                                  ByVal MySettingsNotaFiscalSQL As String,
                                  ByVal MySettingsCaixaEntradaCorrente As String,
                                  ByVal NomeRegraConversaoICMS As String,
                                  ByVal NomeRegraConversaoIPI As String,
                                  ByVal NomeRegraConversaoPISCOFINS As String,
                                  ByVal DefaulUsoNFEntrada As String,
                                  Optional ByVal GGET As String = "N")
        ' Marks the NF-e path. It is set only when not NFP, the setting is "S" and CNPJCPFEmitente
        ' is non-blank on entry. It adds the C112 columns to the query, extra item columns, the
        ' RFDNFE lookup and the XML retrieval.
        Dim flagNFe As Boolean = False
        Dim flagIndicaTanque As Boolean = False
        '
        '  Objetivo:
        '
        '  Esta rotina efetua a leitura dos dados gerais de uma nota fiscal e grava nas
        '  variaveis dimensionadas no arquivo de rotinas para uso posterior.
        '
        Dim DataTableItens As DataTable
        ' Any non-blank rule name for ICMS, IPI or PIS/COFINS turns on the rule joins, the
        ' UsoNFEntrada columns and the PIS/COFINS recalculation for entradas; when all three names
        ' are blank, none of that runs.
        If NomeRegraConversaoICMS.Trim.Length <> 0 Or
           NomeRegraConversaoIPI.Trim.Length <> 0 Or
           NomeRegraConversaoPISCOFINS.Trim.Length <> 0 Then
            flagIndicaTanque = True
        End If

        ' Becomes True when any loaded item has a non-empty Tanques value; together with flagNFe
        ' it triggers the C171 tank query.
        Dim flagUsoTanques As Boolean = False
        Try
            ' The connection string is not assigned here, so the connection must already carry
            ' one.
            If DB.State = ConnectionState.Closed Then DB.Open()
            '
            '  Monta instrucao para bloco de dados
            '
            SQL = "select n1.* "
            If Not NFP Then
                If MySettingsNotaFiscalSQL = "S" Then
                    ' The recipient email comes from TORROREXDestinatarios for the same
                    ' CaixaEntrada and CnpjCpf, and isnull turns a missing match into ''. The
                    ' non-"S" variant uses an alias and leaves null, which ToString later reads as
                    ' "".
                    SQL += ", email = isnull(( select Email from TORROREXDestinatarios"
                    SQL += " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                    SQL += " and CnpjCpf = n1.CnpjCpf ), '')"
                    If Not CNPJCPFEmitente.Trim.Length = 0 Then
                        flagNFe = True
                        SQL += ",n1.C112_COD_DA"
                        SQL += ",n1.C112_UF"
                        SQL += ",n1.C112_NUM_DA"
                        SQL += ",n1.C112_DT_VCTO"
                        SQL += ",n1.C112_DT_PGTO"
                        SQL += ",n1.C112_VL_DA"
                        SQL += ",n1.C112_VL_TOT_DA"
                        SQL += ",n1.C112_VL_MULTA_DA"
                        SQL += ",n1.C112_VL_JUROS_DA"
                        SQL += ",n1.C112_COD_AUT"
                        SQL += ",n1.C112_COD_REC"
                        SQL += ",n1.DataEntradaSaidaApuracao"
                        ' Name of the SPED import user, taken from the first matching row of the
                        ' linked user table; a blank cpf never matches.
                        SQL += ",IdentificacaoUsuarioImpSPED = (select top 1 u.nome from [branco].[mygasger].dbo.TORROREXUsuariosAdmin u with (NOLOCK) where u.cpf = n1.UsuarioImpSPED and len(rtrim(u.cpf))>0)"
                    End If
                Else
                    SQL += ", (select Email from TORROREXDestinatarios"
                    SQL += " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                    SQL += " and CnpjCpf = n1.CnpjCpf ) as EMAIL "
                End If

            End If
            SQL += " from TORROREXNota1 n1"
            SQL += " where n1.Numero  = " & Val(Numero)
            SQL += " and n1.Serie = " & Funcoes.aspas(Serie)
            If MySettingsNotaFiscalSQL = "S" Then
                SQL += " and n1.CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            End If
            ' With an emitter given, the note must also match the emitter and access key. Isnull
            ' makes a null column equal to '', so a blank ChaveAcessoNFE matches notes whose key
            ' is null or empty.
            If Not CNPJCPFEmitente.Trim.Length = 0 Then
                SQL += " and isnull(n1.CNPJCPFEmitente,'') = " & Funcoes.aspas(CNPJCPFEmitente)
                SQL += " and isnull(n1.ChaveAcessoNFE,'') = " & Funcoes.aspas(ChaveAcessoNFE)
            End If

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' Everything up to the item table runs only when the header row exists; when no row is
            ' found, the fields keep their earlier values.
            If RS.Read Then
                ' Replaces the access key with the stored one, and the RFDNFE lookup and XML
                ' retrieval below use this value.
                ChaveAcessoNFE = RS("ChaveAcessoNFE").ToString.Trim
                DataEmissao = Format(RS("DataEmissao"), "dd/MM/yyyy")
                If Not IsDBNull(RS("DataEntradaSaida")) Then
                    ' A null entry/exit date and the sentinel date tested here both display as the
                    ' blank mask.
                    If Format(RS("DataEntradaSaida"), "yyyy/MM/dd") = "1900/01/01" Then
                        DataEntradaSaida = "__/__/____"
                    Else
                        DataEntradaSaida = Format(RS("DataEntradaSaida"), "dd/MM/yyyy")
                    End If
                Else
                    DataEntradaSaida = "__/__/____"
                End If
                ' Entrada is checked first, so a row marked X in both columns counts only as
                ' entrada. Both flags are cleared first, so no value from an earlier load stays.
                TipoEntrada = False
                TipoSaida = False
                If RS("TipoEntrada").ToString.Trim = "X" Then
                    TipoEntrada = True
                ElseIf RS("TipoSaida").ToString.Trim = "X" Then
                    TipoSaida = True
                End If
                ' Text columns are trimmed and passed through ParseCharXML with Trocar; CFOP and
                ' NaturezaOperacao are also uppercased first.
                CFOP = Funcoes.ParseCharXML(RS("CFOP").ToString.Trim.ToUpper, Trocar)
                NaturezaOperacao = Funcoes.ParseCharXML(RS("NaturezaOperacao").ToString.Trim.ToUpper, Trocar)
                EmitenteTransp = RS("EmitenteTransp").ToString.Trim
                ComandoNFP = Funcoes.ParseCharXML(RS("ComandoNFP").ToString.Trim, Trocar)
                MotivoCancelamento = Funcoes.ParseCharXML(RS("MotivoCancelamento").ToString.Trim, Trocar)
                CondicaoPagto = Funcoes.ParseCharXML(RS("CondicaoPagto").ToString.Trim, Trocar)
                CnpjCpf = Funcoes.ParseCharXML(RS("CnpjCpf").ToString.Trim, Trocar)
                RazaoSocial = Funcoes.ParseCharXML(RS("RazaoSocial").ToString.Trim, Trocar)
                Endereco = Funcoes.ParseCharXML(RS("Endereco").ToString.Trim, Trocar)
                Nro = Funcoes.ParseCharXML(RS("Nro").ToString.Trim, Trocar)
                Bairro = Funcoes.ParseCharXML(RS("Bairro").ToString.Trim, Trocar)
                Cidade = Funcoes.ParseCharXML(RS("Cidade").ToString.Trim, Trocar)
                CEP = Funcoes.ParseCharXML(RS("CEP").ToString.Trim, Trocar)
                IE = Funcoes.ParseCharXML(RS("IE").ToString.Trim, Trocar)
                IESubst = Funcoes.ParseCharXML(RS("IESubst").ToString.Trim, Trocar)
                UF = Funcoes.ParseCharXML(RS("UF").ToString.Trim, Trocar)
                ' Columns formatted straight from the DB value keep their numeric type. The ones
                ' routed through ToString, Replace and Val accept a comma decimal and turn a null
                ' into 0.00; for example, "12,5" becomes 12.5 and then "12.50" in the current
                ' culture's separator.
                BaseICMS = Format(RS("BaseICMS"), "###########0.00")
                BaseICMSSubs = Format(RS("BaseICMSSubs"), "###########0.00")
                ValorICMS = Format(RS("ValorICMS"), "###########0.00")
                ValorICMSSubs = Format(RS("ValorICMSSubs"), "###########0.00")
                ' A null vICMSDeson is formatted as 0.00 instead of being passed to Format.
                vICMSDeson = Format(IIf(IsDBNull(RS("vICMSDeson")), 0, RS("vICMSDeson")), "###########0.00")
                TotalProduto = Format(RS("TotalProduto"), "###########0.00")
                TotalIPI = Format(RS("TotalIPI"), "###########0.00")
                ValorFrete = Format(RS("ValorFrete"), "###########0.00")
                ValorSeguro = Format(RS("ValorSeguro"), "###########0.00")
                ValorOutras = Format(RS("ValorOutras"), "###########0.00")
                ValorOutrasTotal = Format(Val(RS("ValorOutrasTotal").ToString.Replace(",", ".")), "###########0.00")
                Desconto = Format(RS("Desconto"), "###########0.00")
                TotalValorBaseII = Format(Val(RS("TotalValorBaseII").ToString.Replace(",", ".")), "###########0.00")
                TotalValorDespAdu = Format(Val(RS("TotalValorDespAdu").ToString.Replace(",", ".")), "###########0.00")
                TotalValorII = Format(Val(RS("TotalValorII").ToString.Replace(",", ".")), "###########0.00")
                TotalValorIOFII = Format(Val(RS("TotalValorIOFII").ToString.Replace(",", ".")), "###########0.00")
                ValorTotal = Format(RS("ValorTotal"), "###########0.00")
                TotalServicos = Format(Val(RS("TotalServicos").ToString.Replace(",", ".")), "###########0.00")
                ' ISS is a rate and uses the short "#0.00" pattern, while the amounts use the long
                ' one; both patterns give two decimals.
                ISS = Format(Val(RS("ISS").ToString.Replace(",", ".")), "#0.00")
                ValorISS = Format(Val(RS("ValorISS").ToString.Replace(",", ".")), "###########0.00")
                FlagIPInoICMS = Funcoes.ParseCharXML(RS("FlagIPInoICMS").ToString.Trim, Trocar)
                ConsiderarExcessaoSubstTrib = Funcoes.ParseCharXML(RS("ConsiderarExcessaoSubstTrib").ToString.Trim, Trocar)
                ConsiderarICMSBaseReduzida = Funcoes.ParseCharXML(RS("ConsiderarICMSBaseReduzida").ToString.Trim, Trocar)
                Suframa = Funcoes.ParseCharXML(RS("Suframa").ToString.Trim, Trocar)
                SuframaICMS = Funcoes.ParseCharXML(RS("SuframaICMS").ToString.Trim, Trocar)
                SuframaIPI = Funcoes.ParseCharXML(RS("SuframaIPI").ToString.Trim, Trocar)
                SuframaAliqBonif = Format(Val(RS("SuframaAliqBonif").ToString.Trim.Replace(",", ".")), "#0.00")
                SuframaAliqDescSefaz = Format(Val(RS("SuframaAliqDescSefaz").ToString.Trim.Replace(",", ".")), "#0.00")
                SuframaAliqDescPISCofins = Format(Val(RS("SuframaAliqDescPISCofins").ToString.Trim.Replace(",", ".")), "#0.00")
                SuframaValBonif = Format(Val(RS("SuframaValBonif").ToString.Trim.Replace(",", ".")), "###########0.00")
                SuframaValDescSefaz = Format(Val(RS("SuframaValDescSefaz").ToString.Trim.Replace(",", ".")), "###########0.00")
                SuframaValDescPISCofins = Format(Val(RS("SuframaValDescPISCofins").ToString.Trim.Replace(",", ".")), "###########0.00")
                Transportador = Funcoes.ParseCharXML(RS("Transportador").ToString.Trim, Trocar)
                EnderecoTransp = Funcoes.ParseCharXML(RS("EnderecoTransp").ToString.Trim, Trocar)
                UFTransp = Funcoes.ParseCharXML(RS("UFTransp").ToString.Trim, Trocar)
                PlacaTransp = Funcoes.ParseCharXML(RS("PlacaTransp").ToString.Trim, Trocar)
                ANTTPlaca = Funcoes.ParseCharXML(RS("ANTTPlaca").ToString.Trim, Trocar)
                UFPlaca = Funcoes.ParseCharXML(RS("UFPlaca").ToString.Trim, Trocar)
                CGCTransp = Funcoes.ParseCharXML(RS("CGCTransp").ToString.Trim, Trocar)
                IETransp = Funcoes.ParseCharXML(RS("IETransp").ToString.Trim, Trocar)
                CidadeTransp = Funcoes.ParseCharXML(RS("CidadeTransp").ToString.Trim, Trocar)
                QtdeVolume = Funcoes.ParseCharXML(RS("QtdeVolume").ToString.Trim, Trocar)
                NumeroVolume = Funcoes.ParseCharXML(RS("NumeroVolume").ToString.Trim, Trocar)
                EspecieVolume = Funcoes.ParseCharXML(RS("EspecieVolume").ToString.Trim, Trocar)
                ' Weights keep three decimals, so 1.5 becomes "1.500".
                PesoLiquido = Format(Val(RS("PesoLiquido").ToString.Trim.Replace(",", ".")), "#####0.000")
                PesoBruto = Format(Val(RS("PesoBruto").ToString.Trim.Replace(",", ".")), "#####0.000")
                MarcaVolume = Funcoes.ParseCharXML(RS("MarcaVolume").ToString.Trim, Trocar)
                ObsFisco = Funcoes.ParseCharXML(RS("ObsFisco").ToString.Trim, Trocar)
                CodObsFisco = Funcoes.ParseCharXML(RS("CodObsFisco").ToString.Trim, Trocar)
                ObsContribuinte = Funcoes.ParseCharXML(RS("ObsContribuinte").ToString.Trim, Trocar)
                IndPres = Funcoes.ParseCharXML(RS("IndPres").ToString.Trim, Trocar)
                IndFinal = Funcoes.ParseCharXML(RS("IndFinal").ToString.Trim, Trocar)
                ' These columns are read only outside NFP mode, so the header table must contain
                ' them there; in NFP mode the matching fields keep their previous values.
                If Not NFP Then
                    NumeroNFE = RS("NumeroNFE").ToString.Trim
                    CodigoCidade = Funcoes.ParseCharXML(RS("CodigoCidade").ToString.Trim, Trocar)
                    Complemento = Funcoes.ParseCharXML(RS("Complemento").ToString.Trim, Trocar)
                    Telefone = Funcoes.ParseCharXML(RS("Telefone").ToString.Trim, Trocar)
                    Faturas = Funcoes.ParseCharXML(RS("Faturas").ToString.Trim, Trocar)
                    NFEReferenciadas = Funcoes.ParseCharXML(RS("NFeReferenciadas").ToString.Trim, Trocar)
                    ECFCupons = Funcoes.ParseCharXML(RS("ECFCupons").ToString.Trim, Trocar)
                    FoiDevolConsumidor = Funcoes.ParseCharXML(RS("FoiDevolConsumidor").ToString.Trim, Trocar)
                    IndicadorPagto = Funcoes.ParseCharXML(RS("IndicadorPagto").ToString.Trim, Trocar)
                    FinalidadeNFE = Funcoes.ParseCharXML(RS("FinalidadeNFE").ToString.Trim, Trocar)
                    ' An empty flagIBPT is replaced by "2" before ParseCharXML.
                    flagIBPT = Funcoes.ParseCharXML(IIf(RS("flagIBPT").ToString.Trim.Length = 0, "2", RS("flagIBPT").ToString.Trim), Trocar)
                    CodigoPais = Funcoes.ParseCharXML(RS("CodigoPais").ToString.Trim, Trocar)
                    Pais = Funcoes.ParseCharXML(RS("Pais").ToString.Trim, Trocar)
                    RetiradaCNPJ = Funcoes.ParseCharXML(RS("RetiradaCNPJ").ToString.Trim, Trocar)
                    RetiradaEndereco = Funcoes.ParseCharXML(RS("RetiradaEndereco").ToString.Trim, Trocar)
                    RetiradaNro = Funcoes.ParseCharXML(RS("RetiradaNro").ToString.Trim, Trocar)
                    RetiradaComplemento = Funcoes.ParseCharXML(RS("RetiradaComplemento").ToString.Trim, Trocar)
                    RetiradaBairro = Funcoes.ParseCharXML(RS("RetiradaBairro").ToString.Trim, Trocar)
                    RetiradaCodigoCidade = Funcoes.ParseCharXML(RS("RetiradaCodigoCidade").ToString.Trim, Trocar)
                    RetiradaCidade = Funcoes.ParseCharXML(RS("RetiradaCidade").ToString.Trim, Trocar)
                    RetiradaUF = Funcoes.ParseCharXML(RS("RetiradaUF").ToString.Trim, Trocar)
                    EntregaCNPJ = Funcoes.ParseCharXML(RS("EntregaCNPJ").ToString.Trim, Trocar)
                    EntregaEndereco = Funcoes.ParseCharXML(RS("EntregaEndereco").ToString.Trim, Trocar)
                    EntregaNro = Funcoes.ParseCharXML(RS("EntregaNro").ToString.Trim, Trocar)
                    EntregaComplemento = Funcoes.ParseCharXML(RS("EntregaComplemento").ToString.Trim, Trocar)
                    EntregaBairro = Funcoes.ParseCharXML(RS("EntregaBairro").ToString.Trim, Trocar)
                    EntregaCodigoCidade = Funcoes.ParseCharXML(RS("EntregaCodigoCidade").ToString.Trim, Trocar)
                    EntregaCidade = Funcoes.ParseCharXML(RS("EntregaCidade").ToString.Trim, Trocar)
                    EntregaUF = Funcoes.ParseCharXML(RS("EntregaUF").ToString.Trim, Trocar)
                    ExportaUF = Funcoes.ParseCharXML(RS("ExportaUF").ToString.Trim, Trocar)
                    ExportaLocal = Funcoes.ParseCharXML(RS("ExportaLocal").ToString.Trim, Trocar)
                    ' Email is the subquery column; the reader finds it by name whichever case the
                    ' alias uses (email or EMAIL).
                    Email = RS("Email").ToString.Trim
                    BaseIRRF = Format(Val(RS("BaseIRRF").ToString.Replace(",", ".")), "###########0.00")
                    ValorRetidoIRRF = Format(Val(RS("ValorRetidoIRRF").ToString.Replace(",", ".")), "###########0.00")
                    ValorRetidoPIS = Format(Val(RS("ValorRetidoPIS").ToString.Replace(",", ".")), "###########0.00")
                    ValorRetidoCOFINS = Format(Val(RS("ValorRetidoCOFINS").ToString.Replace(",", ".")), "###########0.00")
                    ValorRetidoCSLL = Format(Val(RS("ValorRetidoCSLL").ToString.Replace(",", ".")), "###########0.00")
                    BaseRetidoPrev = Format(Val(RS("BaseRetidoPrev").ToString.Replace(",", ".")), "###########0.00")
                    ValorRetidoPrev = Format(Val(RS("ValorRetidoPrev").ToString.Replace(",", ".")), "###########0.00")
                    TotalPIS = Format(Val(RS("TotalPIS").ToString.Replace(",", ".")), "###########0.00")
                    TotalPISST = Format(Val(RS("TotalPISST").ToString.Replace(",", ".")), "###########0.00")
                    TotalCOFINS = Format(Val(RS("TotalCOFINS").ToString.Replace(",", ".")), "###########0.00")
                    TotalCOFINSST = Format(Val(RS("TotalCOFINSST").ToString.Replace(",", ".")), "###########0.00")
                    TotalPISServicos = Format(Val(RS("TotalPISServicos").ToString.Replace(",", ".")), "###########0.00")
                    TotalPISServicosST = Format(Val(RS("TotalPISServicosST").ToString.Replace(",", ".")), "###########0.00")
                    TotalCOFINSServicos = Format(Val(RS("TotalCOFINSServicos").ToString.Replace(",", ".")), "###########0.00")
                    TotalCOFINSServicosST = Format(Val(RS("TotalCOFINSServicosST").ToString.Replace(",", ".")), "###########0.00")
                    vTotTrib = Format(Val(RS("vTotTrib").ToString.Replace(",", ".")), "###########0.00")
                    ' The ECF grid is filled from the ECFCupons string just read; the fatura grid
                    ' is filled later, after a possible fallback to the XML.
                    Funcoes.FormataDataGridECFCupons(DataGridECFCupons, ECFCupons)
                End If
                ' The C112, duplicata and SPED values exist only on the NF-e path, where the query
                ' added those columns.
                If flagNFe Then
                    DuplicataValidada = Funcoes.ParseCharXML(RS("DuplicataValidada").ToString.Trim, Trocar)
                    C112_COD_DA = Funcoes.ParseCharXML(RS("C112_COD_DA").ToString.Trim, Trocar)
                    C112_UF = Funcoes.ParseCharXML(RS("C112_UF").ToString.Trim, Trocar)
                    C112_NUM_DA = RS("C112_NUM_DA").ToString.Trim
                    ' The dates are set only for non-null columns, so a null keeps the field's
                    ' current text.
                    If Not IsDBNull(RS("C112_DT_VCTO")) Then C112_DT_VCTO = Format(RS("C112_DT_VCTO"), "dd/MM/yyyy")
                    If Not IsDBNull(RS("C112_DT_PGTO")) Then C112_DT_PGTO = Format(RS("C112_DT_PGTO"), "dd/MM/yyyy")
                    C112_VL_DA = Format(Val(RS("C112_VL_DA").ToString.Trim.Replace(",", ".")), "###########0.00")
                    C112_VL_TOT_DA = Format(Val(RS("C112_VL_TOT_DA").ToString.Trim.Replace(",", ".")), "###########0.00")
                    C112_VL_MULTA_DA = Format(Val(RS("C112_VL_MULTA_DA").ToString.Trim.Replace(",", ".")), "###########0.00")
                    C112_VL_JUROS_DA = Format(Val(RS("C112_VL_JUROS_DA").ToString.Trim.Replace(",", ".")), "###########0.00")
                    C112_COD_AUT = RS("C112_COD_AUT").ToString.Trim
                    If Not IsDBNull(RS("DataEntradaSaidaApuracao")) Then DataEntradaSaidaApuracao = Format(RS("DataEntradaSaidaApuracao"), "dd/MM/yyyy")
                    C112_COD_REC = RS("C112_COD_REC").ToString.Trim
                    IdentificacaoUsuarioImpSPED = RS("IdentificacaoUsuarioImpSPED").ToString.Trim
                    ' An empty EmitenteSNac is read as "N".
                    EmitenteSNac = IIf(RS("EmitenteSNac").ToString.Trim.Length = 0, "N", RS("EmitenteSNac").ToString.Trim)
                End If

                ' The reader must be closed before the shared command runs its next query.
                RS.Close()
                '
                '  Efetua somatoria dos impostos retidos para calcular o Total de
                '  retencoes para notas fiscais de servicos
                '
                TotalRetencoes = ""
                ' The sum starts from Val("") = 0 and adds the five retained amounts, re-reading
                ' the running total after each step. Format may write a comma in the current
                ' culture, so each read swaps it for a dot. For example, 15.00 + 6.50 + 30.00 +
                ' 10.00 + 0.00 gives "61.50". The retained fields are only refreshed outside NFP
                ' mode.
                TotalRetencoes = Val(TotalRetencoes.Replace(",", ".")) + Val(ValorRetidoIRRF.Replace(",", "."))
                TotalRetencoes = Val(TotalRetencoes.Replace(",", ".")) + Val(ValorRetidoPIS.Replace(",", "."))
                TotalRetencoes = Val(TotalRetencoes.Replace(",", ".")) + Val(ValorRetidoCOFINS.Replace(",", "."))
                TotalRetencoes = Val(TotalRetencoes.Replace(",", ".")) + Val(ValorRetidoCSLL.Replace(",", "."))
                TotalRetencoes = Val(TotalRetencoes.Replace(",", ".")) + Val(ValorRetidoPrev.Replace(",", "."))
                TotalRetencoes = Format(Val(TotalRetencoes.Replace(",", ".")), "###########0.00")
                '
                '  Agora busca informacoes complementares da NFE
                '
                Dim XMLDoc As New XmlDocument
                ' With XmlResolver set to Nothing, the document resolves no external DTDs or
                ' entities while it loads.
                XMLDoc.XmlResolver = Nothing
                If Not NFP And
                   MySettingsNotaFiscalSQL = "S" And
                   flagNFe Then
                    Dim flagBuscouCadBuzz As Boolean = True
                    If flagBuscouCadBuzz Then
                        ' Emitter data comes from RFDNFE for the current CaixaEntrada and access
                        ' key, limited to AmbienteSubmetido '1' and the listed Status codes, with
                        ' the user name left-joined by CPF. If no row matches, the emitter fields
                        ' keep their current values.
                        SQL = "select e.CNPJCPFEmitente,"
                        SQL += "e.RazaoSocialEmitente,"
                        SQL += "e.EnderecoEmitente,"
                        SQL += "e.NroEmitente,"
                        SQL += "e.ComplementoEmitente,"
                        SQL += "e.BairroEmitente,"
                        SQL += "e.CodigoCidadeEmitente,"
                        SQL += "e.CidadeEmitente,"
                        SQL += "e.UFEmitente,"
                        SQL += "e.CEPEmitente,"
                        SQL += "e.IEEmitente,"
                        SQL += "e.StatusConsultaNFe,"
                        SQL += "e.UsuarioConsultaNFe,"
                        SQL += "IdentificacaoUsuarioConsultaNFe=u.nome,"
                        SQL += "e.DataHoraConsultaNFe,"
                        SQL += "e.ConsultaCadEmitXML,"
                        SQL += "e.cSit,"
                        SQL += "e.ProcEmi,"
                        SQL += "e.indCredNFe"
                        SQL += " from RFDNFE e (nolock)"
                        SQL += " left join [branco].[mygasger].dbo.TORROREXUsuariosAdmin u with (NOLOCK) on (u.cpf=e.UsuarioConsultaNFe) and len(rtrim(u.cpf))>0"
                        SQL += " where e.CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                        SQL += " and e.ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)
                        SQL += " and e.AmbienteSubmetido = '1'"
                        SQL += " and e.Status IN ('4', '7', 'W', 'X','E')"
                        cmd.CommandText = SQL
                        RS = cmd.ExecuteReader
                        If RS.Read Then
                            ' CNPJCPFEmitente is replaced by the RFDNFE value, which the item and
                            ' tank queries later use as their emitter filter.
                            CNPJCPFEmitente = RS("CNPJCPFEmitente").ToString.Trim
                            RazaoSocialEmitente = RS("RazaoSocialEmitente").ToString.Trim
                            EnderecoEmitente = RS("EnderecoEmitente").ToString.Trim
                            CNPJCPFEmitente = RS("CNPJCPFEmitente").ToString.Trim
                            NroEmitente = RS("NroEmitente").ToString.Trim
                            ComplementoEmitente = RS("ComplementoEmitente").ToString.Trim
                            BairroEmitente = RS("BairroEmitente").ToString.Trim
                            CodigoCidadeEmitente = RS("CodigoCidadeEmitente").ToString.Trim
                            CidadeEmitente = RS("CidadeEmitente").ToString.Trim
                            UFEmitente = RS("UFEmitente").ToString.Trim
                            CEPEmitente = RS("CEPEmitente").ToString.Trim
                            IEEmitente = RS("IEEmitente").ToString.Trim
                            StatusConsultaNFe = RS("StatusConsultaNFe").ToString.Trim
                            ' Status codes become labels: blank or "N" gives "Não Validado", "I"
                            ' gives "Inválida" and "V" gives "Válida"; any other code stays as
                            ' read.
                            If StatusConsultaNFe = "" Or
                               StatusConsultaNFe = "N" Then
                                StatusConsultaNFe = "Não Validado"
                            ElseIf StatusConsultaNFe = "I" Then
                                StatusConsultaNFe = "Inválida"
                            ElseIf StatusConsultaNFe = "V" Then
                                StatusConsultaNFe = "Válida"
                            End If
                            UsuarioConsultaNFe = RS("UsuarioConsultaNFe").ToString.Trim
                            IdentificacaoUsuarioConsultaNFe = RS("IdentificacaoUsuarioConsultaNFe").ToString.Trim
                            ' A null timestamp clears the field instead of leaving an older value
                            ' in place.
                            If Not IsDBNull(RS("DataHoraConsultaNFe")) Then
                                DataHoraConsultaNFe = Format(RS("DataHoraConsultaNFe"), "dd/MM/yyyy HH:mm:ss")
                            Else
                                DataHoraConsultaNFe = ""
                            End If
                            ConsultaCadEmitXML = RS("ConsultaCadEmitXML").ToString.Trim
                            cSit = RS("cSit").ToString.Trim
                            ProcEmi = RS("ProcEmi").ToString.Trim
                            indCredNFe = RS("indCredNFe").ToString.Trim
                        End If
                        RS.Close()
                        If Not CNPJCPFEmitente.Trim.Length = 0 Then
                        Else
                        End If
                    End If
                    Dim NumeroNota As String = ""

                    ' The field is cleared before the call, so unless the call fills it, it stays
                    ' empty and nothing is parsed below.
                    ConteudoXML = ""
                    Funcoes.ARCHIVE_XMLNFE(cmd, ChaveAcessoNFE, ConteudoXML, NumeroNota)

                End If
                ' An empty ConteudoXML leaves XMLDoc empty, and the tag lookups below then find
                ' nothing.
                If Not ConteudoXML.Trim.Length = 0 Then XMLDoc.LoadXml(ConteudoXML)
                '
                '  Testar ISS e o INSCRICAO ESTADUAL FRETE SUBSTITUTO - IE SUBSTITUTO
                '
                If IESubst.Trim.Length = 0 Then
                    Dim IESubstj As XmlNodeList
                    ' A blank IESubst is filled from the first IEST element found anywhere in the
                    ' XML.
                    IESubstj = XMLDoc.GetElementsByTagName("IEST")
                    If IESubstj.Count >= 1 Then
                        IESubst = IESubstj(0).InnerText
                    End If
                End If
                '
                '  Testar Faturas
                '
                If flagNFe And Not ConteudoXML.Trim.Length = 0 Then
                    ' Faturas fall back to the XML only on the NF-e path and only when the table
                    ' gave none. The grid is formatted and refreshed in every case, an empty
                    ' string included.
                    If Faturas.Trim.Length = 0 Then Faturas = Funcoes.FaturaExtrairDoXMLMontarString(ConteudoXML)
                End If
                Funcoes.FaturaFormataDataGridFaturas(DataGridFaturas, Faturas)
                DataGridFaturas.Refresh()

                ' Which columns exist depends on NFP, flagNFe, TipoEntrada and flagIndicaTanque,
                ' and the row code below writes only columns added under the same conditions.
                ' Writing a DataRow column that was never added throws an ArgumentException, so
                ' both sides must change together.
                DataTableItens = New DataTable("TabItens")

                If Not NFP Then
                    DataTableItens.Columns.Add("TipoItem")
                    DataTableItens.Columns.Add("CodigoProduto")
                    DataTableItens.Columns.Add("EAN")
                    DataTableItens.Columns.Add("EANTrib")
                    DataTableItens.Columns.Add("NCM")
                End If
                DataTableItens.Columns.Add("Descricao")
                DataTableItens.Columns.Add("Unidade")
                DataTableItens.Columns.Add("Qtde")
                DataTableItens.Columns.Add("ValUni")
                DataTableItens.Columns.Add("ValTot")
                DataTableItens.Columns.Add("CFOPItem")
                DataTableItens.Columns.Add("OrigemMercadoria")
                DataTableItens.Columns.Add("Tributacao")
                ' Descricao2 repeats the item description on the NF-e path.
                If flagNFe Then DataTableItens.Columns.Add("Descricao2")
                If Not NFP Then DataTableItens.Columns.Add("BaseCalculoICMS")
                DataTableItens.Columns.Add("ICMS")
                If Not NFP Then
                    DataTableItens.Columns.Add("CEST")
                    DataTableItens.Columns.Add("AliqIVA")
                    DataTableItens.Columns.Add("ICMSSubs")
                    DataTableItens.Columns.Add("ReducaoBaseICMS")
                    DataTableItens.Columns.Add("ReducaoBaseICMSSubs")
                    DataTableItens.Columns.Add("ValorBaseICMS")
                    DataTableItens.Columns.Add("ValorICMS")
                    DataTableItens.Columns.Add("ValorBaseICMSSubs")
                    DataTableItens.Columns.Add("vICMSDeson")
                    DataTableItens.Columns.Add("motDesICMS")
                    DataTableItens.Columns.Add("ValorICMSSubs")
                    DataTableItens.Columns.Add("AliqCredICMSSimplesNac")
                    DataTableItens.Columns.Add("ValorCredICMSSimplesNac")
                    DataTableItens.Columns.Add("vBCUFDest")
                    DataTableItens.Columns.Add("pFCPUFDest")
                    DataTableItens.Columns.Add("pICMSUFDest")
                    DataTableItens.Columns.Add("pICMSInter")
                    DataTableItens.Columns.Add("pICMSInterPart")
                    DataTableItens.Columns.Add("vFCPUFDest")
                    DataTableItens.Columns.Add("vICMSUFDest")
                    DataTableItens.Columns.Add("vICMSUFRemet")
                    DataTableItens.Columns.Add("pRedBCEfet")
                    DataTableItens.Columns.Add("vBCEfet")
                    DataTableItens.Columns.Add("pICMSEfet")
                    DataTableItens.Columns.Add("vICMSEfet")
                    DataTableItens.Columns.Add("vBCSTRet")
                    DataTableItens.Columns.Add("vICMSSTRet")
                    DataTableItens.Columns.Add("vICMSSubstituto")
                    DataTableItens.Columns.Add("vBCFCP")
                    DataTableItens.Columns.Add("vBCFCPST")
                    DataTableItens.Columns.Add("pFCP")
                    DataTableItens.Columns.Add("pFCPST")
                    DataTableItens.Columns.Add("vFCP")
                    DataTableItens.Columns.Add("vFCPST")
                    DataTableItens.Columns.Add("vBCFCPSTRet")
                    DataTableItens.Columns.Add("pFCPSTRet")
                    DataTableItens.Columns.Add("vFCPSTRet")
                    DataTableItens.Columns.Add("TributacaoIPI")
                End If
                DataTableItens.Columns.Add("IPI")
                DataTableItens.Columns.Add("ValorIPI")
                DataTableItens.Columns.Add("pDevolIPI")
                DataTableItens.Columns.Add("vIPIDevol")
                DataTableItens.Columns.Add("uTrib")
                DataTableItens.Columns.Add("qTrib")
                DataTableItens.Columns.Add("vUnTrib")
                DataTableItens.Columns.Add("IndTot")
                DataTableItens.Columns.Add("ModBCST")
                DataTableItens.Columns.Add("pDirf")
                DataTableItens.Columns.Add("ICMSPart")
                DataTableItens.Columns.Add("vBCSTDest")
                DataTableItens.Columns.Add("vICMSSTDest")
                If Not NFP Then
                    DataTableItens.Columns.Add("TributacaoPIS")
                    DataTableItens.Columns.Add("PIS")
                    DataTableItens.Columns.Add("vBCPis")
                    DataTableItens.Columns.Add("ValorPIS")
                    DataTableItens.Columns.Add("TributacaoCOFINS")
                    DataTableItens.Columns.Add("COFINS")
                    DataTableItens.Columns.Add("vBCCofins")
                    DataTableItens.Columns.Add("ValorCOFINS")
                    DataTableItens.Columns.Add("ISS")
                    DataTableItens.Columns.Add("ValorISS")
                    DataTableItens.Columns.Add("SitTribISSQN")
                    DataTableItens.Columns.Add("CodigoServicoISS")
                    '
                    DataTableItens.Columns.Add("RateioOutras")
                    DataTableItens.Columns.Add("ValorBaseII")
                    DataTableItens.Columns.Add("ValorDespAdu")
                    DataTableItens.Columns.Add("ValorII")
                    DataTableItens.Columns.Add("ValorIOFII")
                    DataTableItens.Columns.Add("infAdProd")
                    DataTableItens.Columns.Add("ValorFreteItem")
                    DataTableItens.Columns.Add("ValorSeguroItem")
                    DataTableItens.Columns.Add("ValorOutrasItem")
                    DataTableItens.Columns.Add("DescontoItem")
                    DataTableItens.Columns.Add("DadosDI")
                    DataTableItens.Columns.Add("xPed")
                    DataTableItens.Columns.Add("nItemPed")
                    DataTableItens.Columns.Add("FCI")
                    If flagNFe Then
                        DataTableItens.Columns.Add("DadosMedicamento")
                        DataTableItens.Columns.Add("indTot")
                        DataTableItens.Columns.Add("vTotTrib")
                        DataTableItens.Columns.Add("Tanques")
                        DataTableItens.Columns.Add("Sequencial")
                        DataTableItens.Columns.Add("UsoItem")
                    End If
                    ' The effective product code and stock factor exist only for NF-e entradas;
                    ' InverteProdutosOriginalMaisPLU reads CodigoProdutoEfetivado, CodigoProduto
                    ' and Sequencial from this table.
                    If TipoEntrada And flagNFe Then
                        DataTableItens.Columns.Add("CodigoProdutoEfetivado")
                        DataTableItens.Columns.Add("FatorConvEstoque")
                    End If

                End If
                ' These rule-derived columns keep the original CFOP and CST values beside the
                ' converted ones.
                If flagIndicaTanque And TipoEntrada Then
                    '
                    '  Agora precisa buscar o uso da NF de Entrada
                    '
                    DataTableItens.Columns.Add("UsoNFEntrada")
                    DataTableItens.Columns.Add("CodContIntegracao")
                    DataTableItens.Columns.Add("CodContAux1")
                    DataTableItens.Columns.Add("CFOPOriginal")
                    DataTableItens.Columns.Add("CSTICMSOriginal")
                    DataTableItens.Columns.Add("CSTIPIOriginal")
                    DataTableItens.Columns.Add("CSTPISOriginal")
                    DataTableItens.Columns.Add("CSTCOFINSOriginal")
                    DataTableItens.Columns.Add("BaseCalculoPisCofins")

                End If
                ' Used only to turn an item's CST and BaseCalculoICMS code into a description.
                Dim ArquivoNotas As New ArquivoNFE
                SQL = "select i.* "
                ' With rules active for an entrada, each item also gets the CaixaEntrada default
                ' PIS/COFINS rates (0 when missing), the converted CFOP, CSTs and accounting codes
                ' from three rule joins, the credit flags, and the product's CST, rates and
                ' description.
                If flagIndicaTanque And TipoEntrada Then
                    SQL += ",AliqPISDefault	= isnull((select AliqPISDefault from TORROREXCaixaEntrada where TORROREXCaixaEntrada.Identificacao = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & "),0)"
                    SQL += ",AliqCOFINSDefault	= isnull((select AliqCOFINSDefault from TORROREXCaixaEntrada where TORROREXCaixaEntrada.Identificacao = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & "),0)"
                    SQL += ",CFOPPara			= ric.CFOPPara "
                    SQL += ",CSTParaICMS		= ric.CSTPara"
                    SQL += ",CodContIntegracao	= ric.CodContIntegracao"
                    SQL += ",CodContAux1       = ric.CodContAux1"
                    SQL += ",CSTParaIPI		= rip.CSTPara"
                    SQL += ",CSTParaPISCofins	= rpi.CSTPara"
                    SQL += ",UsoNFEntrada      = i.UsoNFEntrada"
                    SQL += ",RF_TomarCreditoIPI = rip.RF_TomarCreditoIPI"
                    SQL += ",RF_TomarCreditoPIS = rpi.RF_TomarCreditoPIS"
                    SQL += ",RF_TomarCreditoCOFINS = rpi.RF_TomarCreditoCOFINS "
                    SQL += ",RF_TomarCreditoICMS = ric.RF_TomarCreditoICMS"
                    SQL += ",CSTProduto        = prd.CST"
                    SQL += ",AliqPISProduto    = prd.AliqPIS"
                    SQL += ",AliqCOFINSProduto = prd.AliqCOFINS"
                    SQL += ",DescricaoProduto  = prd.Descricao"
                End If
                If MySettingsNotaFiscalSQL = "S" Then
                    SQL += " from TORROREXNota1Item i (nolock)"
                Else
                    SQL += " from TORROREXNota1Item i"
                End If
                If flagIndicaTanque And TipoEntrada Then


                    ' Each rule join matches tax type, rule name, item CFOP, item CST and
                    ' application. The application is the item's UsoNFEntrada, or
                    ' DefaulUsoNFEntrada with its quotes doubled when that is null. ICMS rules use
                    ' 'ICMS-SN' for three-character CSTs such as "101" and 'ICMS' otherwise, as
                    ' for "00". Left joins keep items that have no rule, with null converted
                    ' values.
                    SQL += " left join TORROREXRegrasConvCFOP AS ric (nolock)"
                    SQL += " ON (ric.TipoImposto = case len(i.Tributacao) when 3 then 'ICMS-SN' else 'ICMS' end"
                    SQL += " and ric.NomeRegra = " & Funcoes.aspas(NomeRegraConversaoICMS)
                    SQL += " and ric.CFOP	    = i.CFOPItem"
                    SQL += " and ric.CST	    = i.Tributacao"
                    SQL += " and ric.Aplicacao = isnull(i.UsoNFEntrada,'" & Replace(DefaulUsoNFEntrada, "'", "''") & "') )"
                    SQL += " left join TORROREXRegrasConvCFOP AS rip (nolock)"
                    SQL += " ON (rip.TipoImposto = 'IPI'"
                    SQL += " and rip.NomeRegra = " & Funcoes.aspas(NomeRegraConversaoIPI)
                    SQL += " and rip.CFOP	    = i.CFOPItem"
                    SQL += " and rip.CST	    = i.TributacaoIPI"
                    SQL += " and rip.Aplicacao = isnull(i.UsoNFEntrada,'" & Replace(DefaulUsoNFEntrada, "'", "''") & "') )"
                    SQL += " left join TORROREXRegrasConvCFOP AS rpi (nolock)"
                    SQL += " ON (rpi.TipoImposto = 'PIS/COFINS'"
                    SQL += " and rpi.NomeRegra = " & Funcoes.aspas(NomeRegraConversaoPISCOFINS)
                    SQL += " and rpi.CFOP	    = i.CFOPItem"
                    SQL += " and rpi.CST	    = i.TributacaoPIS"
                    SQL += " and rpi.Aplicacao  = isnull(i.UsoNFEntrada,'" & Replace(DefaulUsoNFEntrada, "'", "''") & "') )"
                    '
                    '  Busca informacoes na tabela de produtos
                    '
                    SQL += " left join Produtos AS prd (nolock)"
                    SQL += " ON (prd.CaixaEntrada =  i.CaixaEntrada"
                    SQL += " and prd.Produto = isnull(i.CodigoProdutoEfetivado,'') )"
                End If
                ' Items are tied to the header by Serie and Val(Numero), plus CaixaEntrada and the
                ' emitter, which may have been updated from RFDNFE.
                SQL += " where i.Serie  = " & Funcoes.aspas(Serie)
                SQL += " and i.Numero   = " & Val(Numero)
                If MySettingsNotaFiscalSQL = "S" Then
                    SQL += " and i.CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                End If
                If Not CNPJCPFEmitente.Trim.Length = 0 Then SQL += " and i.CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)

                ' Ordering by Sequencial makes row 0 the first item, which the header CFOP step
                ' after the loop relies on.
                SQL += " order by i.Sequencial"
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                Dim DR As DataRow
                While RS.Read
                    DR = DataTableItens.NewRow
                    DR("OrigemMercadoria") = Funcoes.ParseCharXML(RS("OrigemMercadoria").ToString.Trim, Trocar)
                    DR("Tributacao") = Funcoes.ParseCharXML(RS("Tributacao").ToString.Trim, Trocar)
                    ' The ICMS rate uses "#0.00", Qtde keeps four decimals and ValUni six; a
                    ' quantity of 3 gives "3.0000".
                    DR("ICMS") = Format(Val(RS("ICMS").ToString.Trim.Replace(",", ".")), "#0.00")
                    DR("Descricao") = Funcoes.ParseCharXML(RS("Descricao").ToString.Trim, Trocar)
                    DR("Unidade") = Funcoes.ParseCharXML(RS("Unidade").ToString.Trim, Trocar)
                    DR("Qtde") = Format(RS("Qtde"), "######0.0000")
                    DR("ValUni") = Format(RS("ValUni"), "##########0.000000")
                    DR("ValTot") = Format(RS("ValTot"), "###########0.00")
                    DR("IPI") = Format(RS("IPI"), "#0.00")
                    DR("ValorIPI") = Format(RS("ValorIPI"), "###########0.00")
                    DR("pDevolIPI") = Format(Val(RS("pDevolIPI").ToString.Trim.Replace(",", ".")), "#0.00")
                    DR("vIPIDevol") = Format(Val(RS("vIPIDevol").ToString.Trim.Replace(",", ".")), "###########0.00")
                    DR("CFOPItem") = Funcoes.ParseCharXML(RS("CFOPItem").ToString.Trim, Trocar)
                    ' An item without a CFOP inherits the header CFOP.
                    If DR("CFOPItem").ToString.Trim = "" Then DR("CFOPItem") = CFOP

                    If Not NFP Then
                        DR("CEST") = RS("CEST").ToString.Trim
                        DR("AliqIVA") = Format(Val(RS("AliqIVA").ToString.Trim.Replace(",", ".")), "#0.00")
                        DR("ICMSSubs") = Format(Val(RS("ICMSSubs").ToString.Trim.Replace(",", ".")), "#0.00")
                        DR("NCM") = Funcoes.ParseCharXML(RS("NCM").ToString.Trim, Trocar)
                        DR("ReducaoBaseICMS") = Format(Val(RS("ReducaoBaseICMS").ToString.Replace(",", ".")), "#0.00")
                        DR("ReducaoBaseICMSSubs") = Format(Val(RS("ReducaoBaseICMSSubs").ToString.Replace(",", ".")), "#0.00")
                        DR("BaseCalculoICMS") = Funcoes.ParseCharXML(ArquivoNotas.RetornoDescricaoBaseCalculoICMS(RS("Tributacao").ToString.Trim, RS("BaseCalculoICMS").ToString.Trim), Trocar)
                        DR("TributacaoIPI") = Funcoes.ParseCharXML(RS("TributacaoIPI").ToString.Trim, Trocar)
                        DR("TributacaoPIS") = Funcoes.ParseCharXML(RS("TributacaoPIS").ToString.Trim, Trocar)
                        DR("TributacaoCOFINS") = Funcoes.ParseCharXML(RS("TributacaoCOFINS").ToString.Trim, Trocar)
                        If flagNFe Then DR("Descricao2") = Funcoes.ParseCharXML(RS("Descricao").ToString.Trim, Trocar)


                        DR("ValorBaseICMS") = Format(Val(RS("ValorBaseICMS").ToString.Replace(",", ".")), "###########0.00")
                        DR("ValorICMS") = Format(Val(RS("ValorICMS").ToString.Replace(",", ".")), "###########0.00")
                        DR("ValorBaseICMSSubs") = Format(Val(RS("ValorBaseICMSSubs").ToString.Replace(",", ".")), "###########0.00")
                        DR("ValorICMSSubs") = Format(Val(RS("ValorICMSSubs").ToString.Replace(",", ".")), "###########0.00")
                        DR("vICMSDeson") = Format(Val(RS("vICMSDeson").ToString.Replace(",", ".")), "###########0.00")

                        ' A motDesICMS of "0" is shown as empty.
                        DR("motDesICMS") = IIf(RS("motDesICMS").ToString.Trim = "0", "", RS("motDesICMS").ToString.Trim)
                        DR("AliqCredICMSSimplesNac") = Format(Val(RS("AliqCredICMSSimplesNac").ToString.Replace(",", ".")), "#0.00")
                        DR("ValorCredICMSSimplesNac") = Format(Val(RS("ValorCredICMSSimplesNac").ToString.Replace(",", ".")), "###########0.00")
                        DR("vBCUFDest") = Format(Val(RS("vBCUFDest").ToString.Replace(",", ".")), "###########0.00")
                        DR("pFCPUFDest") = Format(Val(RS("pFCPUFDest").ToString.Replace(",", ".")), "#0.00")
                        DR("pICMSUFDest") = Format(Val(RS("pICMSUFDest").ToString.Replace(",", ".")), "#0.00")
                        DR("pICMSInter") = Format(Val(RS("pICMSInter").ToString.Replace(",", ".")), "#0.00")
                        DR("pICMSInterPart") = Format(Val(RS("pICMSInterPart").ToString.Replace(",", ".")), "#0.00")
                        DR("vFCPUFDest") = Format(Val(RS("vFCPUFDest").ToString.Replace(",", ".")), "###########0.00")
                        DR("vICMSUFDest") = Format(Val(RS("vICMSUFDest").ToString.Replace(",", ".")), "###########0.00")
                        DR("vICMSUFRemet") = Format(Val(RS("vICMSUFRemet").ToString.Replace(",", ".")), "###########0.00")
                        DR("pRedBCEfet") = Format(Val(RS("pRedBCEfet").ToString.Replace(",", ".")), "###########0.00")
                        DR("vBCEfet") = Format(Val(RS("vBCEfet").ToString.Replace(",", ".")), "###########0.00")
                        DR("pICMSEfet") = Format(Val(RS("pICMSEfet").ToString.Replace(",", ".")), "###########0.00")
                        DR("vICMSEfet") = Format(Val(RS("vICMSEfet").ToString.Replace(",", ".")), "###########0.00")
                        DR("vBCSTRet") = Format(Val(RS("vBCSTRet").ToString.Replace(",", ".")), "###########0.00")
                        DR("vICMSSTRet") = Format(Val(RS("vICMSSTRet").ToString.Replace(",", ".")), "###########0.00")
                        DR("vICMSSubstituto") = Format(Val(RS("vICMSSubstituto").ToString.Replace(",", ".")), "###########0.00")
                        ' PIS and COFINS rates keep four decimals, so 1.65 gives "1.6500".
                        DR("PIS") = Format(Val(RS("PIS").ToString.Replace(",", ".")), "###########0.0000")
                        DR("vBCPis") = Format(Val(RS("vBCPis").ToString.Replace(",", ".")), "###########0.00")
                        DR("ValorPIS") = Format(Val(RS("ValorPIS").ToString.Replace(",", ".")), "###########0.00")
                        DR("COFINS") = Format(Val(RS("COFINS").ToString.Replace(",", ".")), "###########0.0000")
                        DR("vBCCofins") = Format(Val(RS("vBCCofins").ToString.Replace(",", ".")), "###########0.00")
                        DR("ValorCOFINS") = Format(Val(RS("ValorCOFINS").ToString.Replace(",", ".")), "###########0.00")
                        DR("ISS") = Format(Val(RS("ISS").ToString.Replace(",", ".")), "###########0.00")
                        DR("ValorISS") = Format(Val(RS("ValorISS").ToString.Replace(",", ".")), "###########0.00")
                        DR("CodigoServicoISS") = Funcoes.ParseCharXML(RS("CodigoServicoISS").ToString.Trim, Trocar)
                        DR("SitTribISSQN") = Funcoes.ParseCharXML(RS("SitTribISSQN").ToString.Trim, Trocar)
                        '
                        '  Traz codigo do produto, EAN e NCM
                        '
                        DR("TipoItem") = Funcoes.ParseCharXML(RS("TipoItem").ToString.Trim, Trocar)
                        DR("CodigoProduto") = Funcoes.ParseCharXML(RS("CodigoProduto").ToString.Trim, Trocar)
                        DR("EAN") = Funcoes.ParseCharXML(RS("EAN").ToString.Trim, Trocar)
                        DR("EANTrib") = Funcoes.ParseCharXML(RS("EANTrib").ToString.Trim, Trocar)
                        DR("RateioOutras") = Format(Val(RS("RateioOutras").ToString.Replace(",", ".")), "###########0.00")
                        DR("ValorBaseII") = Format(Val(RS("ValorBaseII").ToString.Replace(",", ".")), "###########0.00")
                        DR("ValorDespAdu") = Format(Val(RS("ValorDespAdu").ToString.Replace(",", ".")), "###########0.00")
                        DR("ValorII") = Format(Val(RS("ValorII").ToString.Replace(",", ".")), "###########0.00")
                        DR("ValorIOFII") = Format(Val(RS("ValorIOFII").ToString.Replace(",", ".")), "###########0.00")
                        DR("infAdProd") = Funcoes.ParseCharXML(RS("infAdProd").ToString.Trim, Trocar)
                        DR("ValorFreteItem") = Format(Val(RS("ValorFreteItem").ToString.Replace(",", ".")), "###########0.00")
                        DR("ValorSeguroItem") = Format(Val(RS("ValorSeguroItem").ToString.Replace(",", ".")), "###########0.00")
                        DR("ValorOutrasItem") = Format(Val(RS("ValorOutrasItem").ToString.Replace(",", ".")), "###########0.00")
                        DR("DescontoItem") = Format(Val(RS("DescontoItem").ToString.Replace(",", ".")), "###########0.00")
                        DR("DadosDI") = Funcoes.ParseCharXML(RS("DadosDI").ToString.Trim, Trocar)
                        DR("xPed") = Funcoes.ParseCharXML(RS("xPed").ToString.Trim, Trocar)
                        ' nItemPed uses an integer pattern, and its text is not comma-swapped
                        ' before Val.
                        DR("nItemPed") = Format(Val(RS("nItemPed").ToString.Trim), "#####0")
                        DR("FCI") = Funcoes.ParseCharXML(RS("FCI").ToString.Trim, Trocar)
                        DR("vBCFCP") = Format(Val(RS("vBCFCP").ToString.Replace(",", ".")), "###########0.00")
                        DR("vBCFCPST") = Format(Val(RS("vBCFCPST").ToString.Replace(",", ".")), "###########0.00")
                        DR("pFCP") = Format(Val(RS("pFCP").ToString.Replace(",", ".")), "###########0.00")
                        DR("pFCPST") = Format(Val(RS("pFCPST").ToString.Replace(",", ".")), "###########0.00")
                        DR("vFCP") = Format(Val(RS("vFCP").ToString.Replace(",", ".")), "###########0.00")
                        DR("vFCPST") = Format(Val(RS("vFCPST").ToString.Replace(",", ".")), "###########0.00")
                        DR("uTrib") = Funcoes.ParseCharXML(RS("uTrib").ToString.Trim, Trocar)
                        DR("qTrib") = Format(Val(RS("qTrib").ToString.Replace(",", ".")), "###########0.00")
                        DR("vUnTrib") = Format(Val(RS("vUnTrib").ToString.Replace(",", ".")), "###########0.00")
                        DR("IndTot") = Funcoes.ParseCharXML(RS("IndTot").ToString.Trim, Trocar)
                        DR("ModBCST") = Funcoes.ParseCharXML(RS("ModBCST").ToString.Trim, Trocar)
                        DR("pDirf") = Format(Val(RS("pDirf").ToString.Replace(",", ".")), "###########0.00")
                        DR("ICMSPart") = Format(Val(RS("ICMSPart").ToString.Replace(",", ".")), "###########0.00")
                        DR("vBCSTDest") = Format(Val(RS("vBCSTDest").ToString.Replace(",", ".")), "###########0.00")
                        DR("vICMSSTDest") = Format(Val(RS("vICMSSTDest").ToString.Replace(",", ".")), "###########0.00")


                        ' Running FCP totals: each item adds to the field's current value, and
                        ' Val("") is 0 on a fresh instance. They are formatted after the loop, so
                        ' items of 100.5 and 200 give "300.50".
                        BaseICMSFCP = Val(BaseICMSFCP.ToString.Replace(",", ".")) + Val(RS("vBCFCP").ToString.Replace(",", "."))
                        BaseICMSSubsFCP = Val(BaseICMSSubsFCP.ToString.Replace(",", ".")) + Val(RS("vBCFCPST").ToString.Replace(",", "."))
                        ValorICMSFCP = Val(ValorICMSFCP.ToString.Replace(",", ".")) + Val(RS("vFCP").ToString.Replace(",", "."))
                        ValorICMSSubsFCP = Val(ValorICMSSubsFCP.ToString.Replace(",", ".")) + Val(RS("vFCPST").ToString.Replace(",", "."))

                        If flagNFe Then
                            DR("DadosMedicamento") = Funcoes.ParseCharXML(RS("DadosMedicamento").ToString.Trim, Trocar)
                            ' An empty indTot defaults to "1".
                            DR("indTot") = IIf(RS("indTot").ToString.Trim.Length = 0, "1", RS("indTot").ToString.Trim)
                            DR("vTotTrib") = Format(Val(RS("vTotTrib").ToString.Replace(",", ".")), "###########0.00")
                            DR("Tanques") = Funcoes.ParseCharXML(RS("Tanques").ToString.Trim, Trocar)
                            DR("Sequencial") = RS("Sequencial").ToString.Trim
                            ' UsoItem shows the item's stored UsoNFEntrada, before any default is
                            ' applied.
                            DR("UsoItem") = RS("UsoNFEntrada").ToString.Trim
                            If Not RS("Tanques").ToString.Trim.Length = 0 Then flagUsoTanques = True
                        End If
                        If TipoEntrada And flagNFe Then
                            DR("CodigoProdutoEfetivado") = Funcoes.ParseCharXML(RS("CodigoProdutoEfetivado").ToString.Trim, Trocar)
                            DR("FatorConvEstoque") = Format(Val(RS("FatorConvEstoque").ToString.Replace(",", ".")), "#0.000000")
                        End If

                    End If

                    ' Rule conversion applies to entradas outside NFP mode. The original CFOP and
                    ' CSTs are copied before the converted values overwrite them, so this order
                    ' must be kept.
                    If flagIndicaTanque And TipoEntrada And Not NFP Then
                        DR("UsoNFEntrada") = Funcoes.ParseCharXML(RS("UsoNFEntrada").ToString.Trim, Trocar)
                        ' A blank use falls back to DefaulUsoNFEntrada, the same value the rule
                        ' joins used.
                        If DR("UsoNFEntrada").ToString.Trim.Length = 0 Then DR("UsoNFEntrada") = DefaulUsoNFEntrada
                        DR("CFOPOriginal") = DR("CFOPItem").ToString.Trim
                        DR("CSTICMSOriginal") = DR("Tributacao").ToString.Trim
                        DR("CSTIPIOriginal") = DR("TributacaoIPI").ToString.Trim
                        DR("CSTPISOriginal") = DR("TributacaoPIS").ToString.Trim
                        DR("CSTCOFINSOriginal") = DR("TributacaoCOFINS").ToString.Trim
                        ' The PIS and COFINS CSTs both take the PIS/COFINS rule's CSTPara, and
                        ' with no matching rule the null reads as "". With GGET "S" and a matching
                        ' product, the product CST replaces both.
                        DR("TributacaoPIS") = RS("CSTParaPISCofins").ToString.Trim
                        DR("TributacaoCOFINS") = RS("CSTParaPISCofins").ToString.Trim

                        If Not RS("DescricaoProduto").ToString.Trim.Length = 0 And GGET = "S" Then
                            DR("TributacaoPIS") = RS("CSTProduto").ToString.Trim
                            DR("TributacaoCOFINS") = RS("CSTProduto").ToString.Trim
                        End If


                        ' CFOP, ICMS CST and IPI CST are replaced by the rule targets; an item
                        ' with no matching rule ends up with them empty.
                        DR("CFOPItem") = RS("CFOPPara").ToString.Trim
                        DR("Tributacao") = RS("CSTParaICMS").ToString.Trim
                        DR("CodContIntegracao") = RS("CodContIntegracao").ToString.Trim
                        DR("CodContAux1") = RS("CodContAux1").ToString.Trim
                        DR("TributacaoIPI") = RS("CSTParaIPI").ToString.Trim
                        ' These columns are rewritten with the raw trimmed column text, replacing
                        ' the formatted or ParseCharXML values set earlier. vBCFCPSTRet, pFCPSTRet
                        ' and vFCPSTRet are set only here.
                        DR("uTrib") = RS("uTrib").ToString.Trim
                        DR("qTrib") = RS("qTrib").ToString.Trim
                        DR("vUnTrib") = RS("vUnTrib").ToString.Trim
                        DR("IndTot") = RS("IndTot").ToString.Trim
                        DR("ModBCST") = RS("ModBCST").ToString.Trim
                        DR("pDirf") = RS("pDirf").ToString.Trim
                        DR("vBCFCPSTRet") = RS("vBCFCPSTRet").ToString.Trim
                        DR("pFCPSTRet") = RS("pFCPSTRet").ToString.Trim
                        DR("vFCPSTRet") = RS("vFCPSTRet").ToString.Trim
                        DR("ICMSPart") = RS("ICMSPart").ToString.Trim
                        DR("vBCSTDest") = RS("vBCSTDest").ToString.Trim
                        DR("vICMSSTDest") = RS("vICMSSTDest").ToString.Trim
                        DR("vICMSDeson") = RS("vICMSDeson").ToString.Trim

                        Dim UsoNFEntrada As String = DR("UsoNFEntrada").ToString
                        Dim BaseCalculoPisCofins As String = ""
                        Dim AliqPIS As Object = ""
                        Dim AliqCOFINS As Object = ""
                        ' Rates come from the CaixaEntrada defaults when the product join found no
                        ' description, and from the product otherwise. Both are kept as
                        ' dot-decimal text, so 1.65 becomes "001.6500".
                        If RS("DescricaoProduto").ToString.Trim.Length = 0 Then
                            AliqPIS = Format(Val(RS("AliqPISDefault").ToString.Trim.Replace(",", ".")), "000.0000").Replace(",", ".")
                            AliqCOFINS = Format(Val(RS("AliqCOFINSDefault").ToString.Trim.Replace(",", ".")), "000.0000").Replace(",", ".")
                        Else
                            AliqPIS = Format(Val(RS("AliqPISProduto").ToString.Trim.Replace(",", ".")), "000.0000").Replace(",", ".")
                            AliqCOFINS = Format(Val(RS("AliqCOFINSProduto").ToString.Trim.Replace(",", ".")), "000.0000").Replace(",", ".")
                        End If
                        If Not DR("OrigemMercadoria").ToString.Trim = "0" And UsoNFEntrada = "4" Then 'PLU

                            ' Use "4" (marked PLU) recomputes nothing from item values. It derives
                            ' the base back from the stored COFINS value: base = ValorCOFINS /
                            ' COFINS rate * 100. For example, 76.00 / 7.6 * 100 = 1000.00, and PIS
                            ' at 1.65 then gives 16.50. The test reads the row's
                            ' OrigemMercadoria. A zero COFINS rate gives a zero base.
                            If Val(AliqCOFINS.Trim.Replace(",", ".")) = 0 Then
                                BaseCalculoPisCofins = Format(0.0, "00000000000.00").Replace(",", ".")
                            Else
                                BaseCalculoPisCofins = Format(Val(DR("ValorCOFINS").ToString.Trim.Replace(",", ".")) / Val(AliqCOFINS.Trim.Replace(",", ".")) * 100.0, "00000000000.00").Replace(",", ".")
                            End If
                            ' This branch never fills the BaseCalculoPisCofins column, which stays
                            ' DBNull, and skips the credit-flag checks below. Its values are
                            ' zero-padded, for example "00000000016.50".
                            DR("PIS") = Format(Val(AliqPIS.Replace(",", ".")), "###########0.0000")
                            DR("ValorPIS") = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) * Val(AliqPIS.Trim.Replace(",", ".")) / 100.0, "00000000000.00").Replace(",", ".")

                            DR("COFINS") = Format(Val(AliqCOFINS.Trim.Replace(",", ".")), "000.0000").Replace(",", ".")
                            DR("ValorCOFINS") = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) * Val(AliqCOFINS.Trim.Replace(",", ".")) / 100.0, "00000000000.00").Replace(",", ".")
                        Else
                            ' The base for use "1" is ValTot + frete + seguro + outras − desconto,
                            ' for example 1000 + 50 + 10 + 5 − 20 = 1045.00, reformatted with a
                            ' dot after every step. Uses "2" and "6" take the next branch, which
                            ' computes the same sum.
                            If UsoNFEntrada = "1" Then 'NORMAL CRED TOTAL
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValTot").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValorFreteItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValorSeguroItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValorOutrasItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) - Val(DR("DescontoItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                            ElseIf UsoNFEntrada = "2" Or UsoNFEntrada = "6" Then 'PIS-PASEP ICMS CRED
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValTot").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValorFreteItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValorSeguroItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValorOutrasItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) - Val(DR("DescontoItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                            ElseIf UsoNFEntrada = "3" Then ' ICMS CRED - ICMS/PIS-PASEP CRED
                                ' Use "3" also adds the item's ValorICMS: 1000 + 180 + 50 + 10 + 5
                                ' − 20 = 1225.00.
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValTot").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValorICMS").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValorFreteItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValorSeguroItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValorOutrasItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) - Val(DR("DescontoItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                            ElseIf UsoNFEntrada = "6" Then
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValTot").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValorFreteItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValorSeguroItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) + Val(DR("ValorOutrasItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                                BaseCalculoPisCofins = Format(Val(BaseCalculoPisCofins.Trim.Replace(",", ".")) - Val(DR("DescontoItem").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                            Else
                                ' Any other use takes ValTot alone as the base.
                                BaseCalculoPisCofins = Format(Val(DR("ValTot").ToString.Trim.Replace(",", ".")), "00000000000.00").Replace(",", ".")
                            End If

                            ' The CST is compared as text. "50" and "" are below "70" and get
                            ' rates and values, for example 1045.00 × 1.65 / 100 = 17.24 PIS and
                            ' 1045.00 × 7.6 / 100 = 79.42 COFINS. "70" and above are zeroed.
                            If DR("TributacaoPIS") < "70" Then
                                DR("BaseCalculoPisCofins") = Format(Val(BaseCalculoPisCofins.Replace(",", ".")), "###########0.00")
                                DR("PIS") = Format(Val(AliqPIS.Replace(",", ".")), "###########0.0000")
                                DR("ValorPIS") = Format(Val(BaseCalculoPisCofins.Replace(",", ".")) * Val(AliqPIS.Replace(",", ".")) / 100, "###########0.00")
                                DR("COFINS") = Format(Val(AliqCOFINS.Replace(",", ".")), "###########0.0000")
                                DR("ValorCOFINS") = Format(Val(BaseCalculoPisCofins.ToString.Replace(",", ".")) * Val(AliqCOFINS.Replace(",", ".")) / 100, "###########0.00")
                            Else
                                DR("BaseCalculoPisCofins") = "0,00"
                                DR("PIS") = "0,00"
                                DR("COFINS") = "0,00"
                                DR("ValorPIS") = "0,00"
                                DR("ValorCOFINS") = "0,00"
                            End If

                            ' A rule with RF_TomarCreditoICMS "N" zeroes the item's ICMS and also
                            ' the header BaseICMS and ValorICMS, whatever the other items hold.
                            If RS("RF_TomarCreditoICMS").ToString.Trim = "N" Then
                                DR("ICMS") = Format(Val(0), "#0.00")
                                DR("BaseCalculoICMS") = Format(Val(0), "#0.00")
                                DR("ValorBaseICMS") = Format(Val(0), "#0.00")
                                DR("ValorICMS") = Format(Val(0), "#0.00")
                                BaseICMS = Format(Val(0), "#0.00")
                                ValorICMS = Format(Val(0), "#0.00")
                            End If

                            ' A rule with RF_TomarCreditoIPI "N" zeroes the item IPI and the
                            ' header TotalIPI.
                            If RS("RF_TomarCreditoIPI").ToString.Trim = "N" Then
                                DR("IPI") = Format(Val(0), "#0.00")
                                DR("ValorIPI") = Format(Val(0), "#0.00")
                                TotalIPI = Format(Val(0), "#0.00")
                            End If

                            ' Either PIS or COFINS flag set to "N" zeroes both taxes on the item
                            ' and both header totals.
                            If RS("RF_TomarCreditoPIS").ToString.Trim = "N" Or
                               RS("RF_TomarCreditoCOFINS").ToString.Trim = "N" Then
                                DR("BaseCalculoPisCofins") = "0,00"
                                DR("PIS") = "0,00"
                                DR("COFINS") = "0,00"
                                DR("ValorPIS") = "0,00"
                                DR("ValorCOFINS") = "0,00"
                                TotalPIS = Format(Val(0), "#0.00")
                                TotalCOFINS = Format(Val(0), "#0.00")
                            End If

                        End If

                    End If

                    ' Each row is added whichever branch filled it, and columns that were never
                    ' written stay DBNull.
                    DataTableItens.Rows.Add(DR)
                End While

                RS.Close()
                ' The table is added only when the header was found; if the DataSet already holds
                ' a "TabItens" table, Add throws.
                DataSetItens.Tables.Add(DataTableItens)
            End If
            RS.Close()

            ' The FCP totals are formatted even when no header row was read; in that case they
            ' show their earlier sum, or "" formatted as 0.00.
            BaseICMSFCP = Format(Val(BaseICMSFCP.ToString.Replace(",", ".")), "###########0.00")
            BaseICMSSubsFCP = Format(Val(BaseICMSSubsFCP.ToString.Replace(",", ".")), "###########0.00")
            ValorICMSFCP = Format(Val(ValorICMSFCP.ToString.Replace(",", ".")), "###########0.00")
            ValorICMSSubsFCP = Format(Val(ValorICMSSubsFCP.ToString.Replace(",", ".")), "###########0.00")
            If flagIndicaTanque And TipoEntrada Then
                ' With rules active, the header CFOP becomes the first item's converted CFOP. This
                ' reads row 0 of the DataSet's first table, so that table must exist and hold at
                ' least one item.
                CFOP = DataSetItens.Tables(0).Rows(0)("CFOPItem").ToString.Trim
                If flagNFe And flagUsoTanques Then
                    Dim DRTanques As DataRow
                    Dim DataTableTanques As New DataTable("TabTanques")
                    DataTableTanques.Columns.Add("NUM_ITEM")
                    DataTableTanques.Columns.Add("COD_ITEM")
                    DataTableTanques.Columns.Add("NUM_TANQUE")
                    DataTableTanques.Columns.Add("QTDE")
                    '
                    '  sistema vai precisar usar a tabela C171
                    '
                    SQL = "SELECT * FROM C171 with (nolock)"
                    SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                    SQL += " AND IND_OPER = " & Funcoes.aspas("0")
                    SQL += " AND IND_EMIT = " & Funcoes.aspas("1")
                    SQL += " AND COD_PART = " & Funcoes.aspas(CNPJCPFEmitente)
                    SQL += " AND COD_MOD = " & Funcoes.aspas("55")
                    SQL += " AND COD_SIT = " & Funcoes.aspas("0")
                    SQL += " AND SER = " & Funcoes.aspas(Serie)
                    SQL += " AND NUM_DOC = " & Funcoes.aspas(Numero)
                    cmd.CommandText = SQL
                    RS = cmd.ExecuteReader
                    While RS.Read
                        DRTanques = DataTableTanques.NewRow
                        DRTanques("NUM_ITEM") = RS("NUM_ITEM").ToString.Trim
                        DRTanques("COD_ITEM") = RS("COD_ITEM").ToString.Trim
                        DRTanques("NUM_TANQUE") = RS("NUM_TANQUE").ToString.Trim
                        ' Tank quantities keep three decimals.
                        DRTanques("QTDE") = Format(Val(RS("Qtde").ToString.Trim.Replace(",", ".")), "#0.000")
                        DataTableTanques.Rows.Add(DRTanques)
                    End While
                    RS.Close()
                    ' TabTanques is added to the caller's DataSet, and adding the same name a
                    ' second time throws.
                    DataSetTanques.Tables.Add(DataTableTanques)
                End If
            End If

        Catch ex As OleDbException
            ' As in PopulaGridNotas, only the prefixed message text reaches the caller.
            Throw New System.Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            ' Leaves the connection closed, which PopulaGridNotas needs in order to reassign the
            ' connection string.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sums the approximate tax amounts that follow the marker "Val.Aprox.Tributos R$" in each
    ''' item's infAdProd and appends one total line to the given observation. The table needs an
    ''' infAdProd column, which TabItens has outside NFP mode. Items of 12.34 and 5.66 give 18.00,
    ''' appended as "TOTAL APROX.TRIB… R$ 18.00 Fonte:IBPT" with the culture's separator. No
    ''' separator is inserted before it.
    ''' </summary>
    Public Function RetornaObservacaoComTextoIBPT(ByVal _ObsContribuinte As String, ByRef DataTableItens As DataTable) As Object
        Dim ObsContribuinte As Object = _ObsContribuinte
        Dim Obs As String = ""
        Dim wApurarAprox As String = ""
        Dim x As Integer
        For x = 0 To DataTableItens.Rows.Count - 1
            If DataTableItens.Rows(x)("infAdProd").ToString.IndexOf("Val.Aprox.Tributos R$") >= 0 Then
                Dim pos As Integer = DataTableItens.Rows(x)("infAdProd").ToString.IndexOf("Val.Aprox.Tributos R$")
                ' IndexOf is zero-based and Mid one-based, hence pos + 1; 100 characters are taken
                ' from the start of the marker, and only the first marker of each item is read.
                Dim StrTemp As String = Mid(DataTableItens.Rows(x)("infAdProd").ToString, pos + 1, 100)
                Dim wIbpt As String = StrTemp.Replace("Val.Aprox.Tributos R$", "")
                ' The value is whatever precedes "(Ind.Apl". That text must lie within the 100
                ' characters, otherwise the item is skipped. Example: " 12,34
                ' (Ind.Apl" gives 12.34.
                If wIbpt.IndexOf("(Ind.Apl") >= 0 Then
                    wIbpt = Mid(wIbpt, 1, wIbpt.IndexOf("(Ind.Apl"))
                    ' The running total is reformatted after each item and re-read with a dot, so
                    ' comma output from Format does not break the next Val.
                    wApurarAprox = Format(Val(wApurarAprox.Replace(",", ".")) + Val(wIbpt.TrimEnd.TrimStart.Replace(",", ".")), "#0.00")
                End If
            End If
        Next
        ' A zero total appends nothing, so the observation comes back unchanged.
        If Not Val(wApurarAprox.Replace(",", ".")) = 0 Then Obs = "TOTAL APROX.TRIB.cf.Lei 12741/12 R$ " + wApurarAprox + " Fonte:IBPT "
        ObsContribuinte &= Obs
        Return ObsContribuinte
    End Function

    ''' <summary>
    ''' Always appends the Simples Nacional sentence directly after the given text. The ICMS credit
    ''' sentence follows only when ListaAliq reads as nonzero; "2,56", for example, is read as 2.56.
    ''' The rate and value are inserted as given, only trimmed.
    ''' </summary>
    Public Function RetornaObservaoComTextoSimplesNacional(ByVal _ObsContribuinte As String, ByVal ListaAliq As String, ByVal AproveitamentoValorCredito As String) As Object
        '
        '  Parametro enviado a Itemizacao pela tabala Config Geral (Default de entrada)
        '
        Dim ObsContribuinte As Object
        ObsContribuinte = _ObsContribuinte
        Dim Obs As String = ""
        Obs = "DOCUMENTO EMITIDO POR ME OU EPP OPTANTE PELO SIMPLES NACIONAL. NÃO GERA DIREITO A CRÉDITO FISCAL DE IPI."
        If Not Val(ListaAliq.Trim.Replace(",", ".")) = 0 Then Obs += Space(2) + "PERMITE O APROVEITAMENTO DO CRÉDITO DE ICMS NO VALOR DE R$ " + AproveitamentoValorCredito.Trim + "; CORRESPONDENTE À ALÍQUOTA DE " + ListaAliq.Trim + "%, NOS TERMOS DO ART. 23 DA LC 123/2006."
        ObsContribuinte &= Obs
        Return ObsContribuinte
    End Function

    ''' <summary>
    ''' Appends the substitution sentence whenever the base text is non-blank, "0,00" included; two
    ''' spaces separate it only from a non-empty observation.
    ''' </summary>
    Public Function RetornaObservacaoComTextoCST60(ByVal _ObsContribuinte As String, ByVal _ValorBaseICMSSubs As String, ByVal _ValorICMSSubs As String) As Object
        Dim ObsContribuinte As Object
        ObsContribuinte = _ObsContribuinte
        If Not _ValorBaseICMSSubs.Trim.Length = 0 Then
            Dim Obs As String = IIf(Not _ObsContribuinte.Trim.Length = 0, Space(2), "") &
                                "IMPOSTO RECOLHIDO POR SUBSTITUIÇÃO TRIBUTÁRIA CONFORME ARTIGO DO RICMS. BASE DE CÁLCULO ST R$ " &
                                _ValorBaseICMSSubs.Trim &
                                " VALOR ICMS-ST R$ " & _ValorICMSSubs.Trim & "."
            ObsContribuinte &= Obs
        End If
        Return ObsContribuinte
    End Function

    ''' <summary>
    ''' Appends a Suframa summary when any of the bonus, SEFAZ discount or PIS/COFINS discount
    ''' values reads as nonzero after the comma swap. Rates and values are inserted as given, and
    ''' the inscription prefix is added only when _Suframa is non-blank.
    ''' </summary>
    Public Function RetornaObservacaoComTextoSuframa(ByVal _ObsContribuinte As String,
                                                     ByVal _Suframa As String,
                                                     ByVal _SuframaAliqBonif As String,
                                                     ByVal _SuframaValBonif As String,
                                                     ByVal _SuframaAliqDescSefaz As String,
                                                     ByVal _SuframaValDescSefaz As String,
                                                     ByVal _SuframaAliqDescPISCofins As String,
                                                     ByVal _SuframaValDescPISCofins As String) As String
        '
        '  Traz observacao de Suframa
        '
        Dim ObsContribuinte As String = _ObsContribuinte
        If Not Val(_SuframaValBonif.Replace(",", ".")) = 0.0 Or
           Not Val(_SuframaValDescSefaz.Replace(",", ".")) = 0.0 Or
           Not Val(_SuframaValDescPISCofins.Replace(",", ".")) = 0.0 Then
            Dim Obs As String = ""
            If Not _Suframa.Trim.Length = 0 Then
                Obs = "[Insc. Suframa: " + _Suframa + Space(2)
            End If
            Obs += "Bonific: " + _SuframaAliqBonif.Trim + "% R$" + _SuframaValBonif.Trim + Space(2)
            Obs += "Desc. SEFAZ: " + _SuframaAliqDescSefaz.Trim + "% R$" + _SuframaValDescSefaz.Trim + Space(2)
            Obs += "Desc.PIS/COFINS: " + _SuframaAliqDescPISCofins.Trim + "% R$" + _SuframaValDescPISCofins.Trim + "]"
            ObsContribuinte += Obs
        End If

        Return ObsContribuinte

    End Function

    ''' <summary>
    ''' Edits the note XML text in place by plain string Replace, one item row at a time. Items with
    ''' an effective code get their cProd switched from the original code to that code inside the
    ''' det element with the same nItem. Items without one get an empty cProd when the first eight
    ''' characters of the emitter differ from those of Identificacao. It uses the CNPJCPFEmitente
    ''' field from the last load.
    ''' </summary>
    Public Sub InverteProdutosOriginalMaisPLU(ByRef DataSetItens As DataSet, ByVal Identificacao As String, ByRef ConteudoXMLEspecifico As String)

        Dim ProdPLU As String
        Dim ProdOriginal As String
        Dim ProdSequencial As String
        '
        For c As Integer = 0 To DataSetItens.Tables(0).Rows.Count - 1

            ProdPLU = DataSetItens.Tables(0).Rows(c)("CodigoProdutoEfetivado").ToString.Trim
            ProdOriginal = DataSetItens.Tables(0).Rows(c)("CodigoProduto").ToString.Trim
            ProdSequencial = DataSetItens.Tables(0).Rows(c)("Sequencial").ToString.Trim

            If Not ProdPLU.Trim.Length = 0 Then
                '
                '  Rotina para Inverter os produtos alterados para o produto original 
                '  Em funcao da caixa de entrada ser a mesma no ORIGINAL se PLU.
                '  Sabendo que PLU so acontece quando sao iguais com diferenca da Matriz/Filial 
                '  confere com raiz do CNPJ
                '
                Dim ConteudoNovo As String = "<det nItem=" & Funcoes.aspas(ProdSequencial) & "><prod><cProd>" & ProdOriginal
                Dim ConteudoAntigo As String = "<det nItem=" & Funcoes.aspas(ProdSequencial) & "><prod><cProd>" & ProdPLU
                ConteudoNovo = ConteudoNovo.Replace("'", Chr(34))
                ConteudoAntigo = ConteudoAntigo.Replace("'", Chr(34))
                ConteudoXMLEspecifico = ConteudoXMLEspecifico.Replace(ConteudoNovo, ConteudoAntigo)
            Else
                ' Compares the first eight characters of the emitter and of Identificacao; on a
                ' mismatch, every <cProd> holding exactly the original code is emptied.
                If Not Mid(CNPJCPFEmitente, 1, 8) = Mid(Identificacao, 1, 8) Then
                    If Not CNPJCPFEmitente = Identificacao Then
                        Dim ConteudoNovo As String = "<cProd>" + ProdOriginal + "</cProd>"
                        Dim ConteudoAntigo As String = "<cProd></cProd>"
                        ConteudoXMLEspecifico = ConteudoXMLEspecifico.Replace(ConteudoNovo, ConteudoAntigo)
                    End If
                End If
            End If

        Next

    End Sub

End Class

' Loads fiscal-note item data and lists notes for one inbox (CaixaEntrada), keeping the note's
' header and item values in public string fields that callers read after each call.
' BuscaDadosProdutos resolves one item code in one of two ways. Either it reads the product and
' federal-tax tables and then calls a tax stored procedure twice, or it copies the latest matching
' item already saved in this inbox. PopulaGridNotas builds a filtered listing of notes that have
' no electronic access key and binds it to a grid. Both methods share one connection, one command,
' the SQL text and the reader, so one call must finish before the other starts. Each method opens
' the connection on demand and closes it in Finally.
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class NF1Entrada

    ''' <summary>
    ''' Helper object. Its aspas wraps a formatted date into an SQL literal, and AjustaAtividade
    ''' returns extra text appended to the WHERE clause for the alias passed to it.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    Public SerieAnterior As String = ""
    Public NumeroAnterior As String = ""
    Public CNPJCPFEmitenteAnterior As String = ""

    ''' <summary>
    ''' Opened only when closed and closed again in each method's Finally, so the connection stays
    ''' open only for the duration of a call.
    ''' </summary>
    Dim DB As New OleDbConnection
    ''' <summary>
    ''' The single command reused by every query. Its parameters are positional "?" placeholders, so
    ''' the AddWithValue calls must follow the placeholder order in the SQL, and Parameters.Clear
    ''' must run before each new query.
    ''' </summary>
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction

    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter()
    ''' <summary>
    ''' Shared reader. It must be closed before the command executes another reader on the same
    ''' connection.
    ''' </summary>
    Dim RS As OleDbDataReader
    Dim SQL As String
    Public MySettingsUsuarioLogin As String = ""

    ''' <summary>
    ''' Binding cmd to DB here is what lets both methods execute without setting a connection. The
    ''' inbox value set here scopes the item-history lookup and the note listing.
    ''' </summary>
    Sub New(ByVal MySettingsConnectionStringDB As String, ByVal _CaixaEntrada As String, ByVal _MySettingsUsuarioLogin As String)
        Me.CaixaEntrada = _CaixaEntrada
        MySettingsUsuarioLogin = _MySettingsUsuarioLogin
        DB.ConnectionString = MySettingsConnectionStringDB
        cmd.Connection = DB
    End Sub

#Region "Declaração Propriedades"
    Public CaixaEntrada As String = ""
    Public CNPJCPFEmitente As String = ""
    Public Serie As String = ""
    Public Numero As String = ""
    Public DataEmissao As String = ""
    Public DataEntradaSaida As String = ""
    Public DataEntradaSaidaApuracao As String = ""
    Public TipoEntrada As Boolean
    Public TipoSaida As Boolean
    Public NaturezaOperacao As String = ""
    Public ModeloDocumento As String = ""
    Public CFOP As String = ""
    Public IESubst As String = ""
    Public CnpjCpf As String = ""
    Public RazaoSocial As String = ""
    Public Endereco As String = ""
    Public Nro As String = ""
    Public Bairro As String = ""
    Public Cidade As String = ""
    Public UF As String = ""
    Public CEP As String = ""
    Public IE As String = ""
    Public BaseICMS As String = ""
    Public ValorICMS As String = ""
    Public BaseICMSSubs As String = ""
    Public ValorICMSSubs As String = ""
    Public TotalProduto As String = ""
    Public ValorFrete As String = ""
    Public ValorSeguro As String = ""
    Public ValorOutras As String = ""
    Public Desconto As String = ""
    Public TotalIPI As String = ""
    Public TotalPIS As String = ""
    Public TotalCOFINS As String = ""
    Public TotalPISServicos As String = ""
    Public TotalCOFINSServicos As String = ""
    Public ValorTotal As String = ""
    Public ValorTotalManual As String = ""
    Public TotalServicos As String = ""
    Public ISS As String = ""
    Public ValorISS As String = ""
    Public EmitenteTransp As String = ""
    Public CondicaoPagto As String = ""
    Public Transportador As String = ""
    Public EnderecoTransp As String = ""
    Public CidadeTransp As String = ""
    Public UFTransp As String = ""
    Public CGCTransp As String = ""
    Public IETransp As String = ""
    Public PlacaTransp As String = ""
    Public UFPlaca As String = ""
    Public Status As String = ""
    Public QtdeVolume As String = ""
    Public MarcaVolume As String = ""
    Public EspecieVolume As String = ""
    Public NumeroVolume As String = ""
    Public PesoLiquido As String = ""
    Public PesoBruto As String = ""
    Public ComandoNFP As String = ""
    Public MotivoCancelamento As String = ""
    Public ObsFisco As String = ""
    Public ObsContribuinte As String = ""
    Public IndicadorPagto As String = ""
    Public CodigoCidade As String = ""
    Public Complemento As String = ""
    Public CodigoPais As String = ""
    Public Pais As String = ""
    Public Suframa As String = ""
    Public ValorRetidoPIS As String = ""
    Public ValorRetidoCOFINS As String = ""
    Public ValorRetidoCSLL As String = ""
    Public BaseIRRF As String = ""
    Public ValorRetidoIRRF As String = ""
    Public BaseRetidoPrev As String = ""
    Public ValorRetidoPrev As String = ""
    Public CodObsFisco As String = ""
    Public Telefone As String = ""
    Public ANTTPlaca As String = ""
    Public RegimeTributario As String = ""

    ''' <summary>
    ''' Item fields filled by BuscaDadosProdutos. They are reset to empty at the start of each call.
    ''' </summary>
    Public TipoItem As String = ""
    Public EAN As String = ""
    Public NCM As String = ""
    Public CFOPItem As String = ""
    Public OrigemMercadoria As String = ""
    Public Tributacao As String = ""
    Public Descricao As String = ""
    Public Unidade As String = ""
    Public CodigoServicoISS As String = ""
    Public SitTribISSQN As String = ""
    Public CSTCofins As String = ""
    Public COFINS As String = ""
    Public CSTPis As String = ""
    Public PIS As String = ""
    Public ICMS As String = ""
    Public ICMSReducOpeInt As String = ""
    Public ICMSAliqOpeInt As String = ""
    Public LogAlteracao As String = ""

    Public C112_COD_DA As String = ""
    Public C112_UF As String = ""
    Public C112_NUM_DA As String = ""
    Public C112_DT_VCTO As String = ""
    Public C112_DT_PGTO As String = ""
    Public C112_VL_DA As String = ""
    Public C112_COD_AUT As String = ""

    Public Faturas As String = ""
    Public C113_IND_OPER As String = ""
    Public C113_IND_EMIT As String = ""
    Public C113_COD_MOD As String = ""
    Public C113_COD_PART As String = ""
    Public C113_SER As String = ""
    Public C113_SUB As String = ""
    Public C113_NUM_DOC As String = ""
    Public C113_DT_DOC As String = ""

    Public C500_COD_CONS As String = ""

    Public MySettingsConnectionStringDB2 As String = ""

    Public Ano As String = ""
    Public Mes As String = ""

    Public strMailTo As String = ""
    Public Sequencial As String = ""

#End Region

    ''' <summary>
    ''' Returns True when the item data was resolved. Every other path returns False, the Boolean
    ''' default: Exit Function, or a caught exception that has already been shown in a MsgBox.
    ''' Callers must read the item fields only after a True result.
    ''' </summary>
    Public Function BuscaDadosProdutos(ByVal CodigoItem As String, _
                                       ByVal DescItem As String, _
                                       ByVal PRD As String, _
                                       ByVal UF As String, _
                                       ByVal TurboSPED As String, _
                                       ByVal IndAtiv As String, _
                                       ByVal DataBase As Date) As Boolean
        ' Acts as a Boolean. On the first pass the product query requires DataBase to fall inside
        ' the tax vigência. After a miss it is set True, and the second pass drops that date
        ' filter.
        Dim ProcuraNovamente As Object = False

        ' Clearing first means a failed lookup leaves no values from the previous item. It also
        ' makes the "if empty" guards on CFOPItem and Tributacao below always load from the row.
        TipoItem = ""
        CFOPItem = ""
        OrigemMercadoria = ""
        Tributacao = ""
        Unidade = ""
        CodigoServicoISS = ""
        SitTribISSQN = ""
        ICMSReducOpeInt = ""
        ICMSAliqOpeInt = ""
        EAN = ""
        Descricao = ""
        NCM = ""
        ICMS = ""
        CSTPis = ""
        CSTCofins = ""
        PIS = ""
        COFINS = ""

        Try
            ' Runs at most twice. In the product branch, a first-pass miss shows the vigência
            ' message and retries without the date filter, and a second miss shows "not found" and
            ' returns False. The history branch makes one pass only.
            Do While True

                cmd.Parameters.Clear()

                ' PRD or TurboSPED equal to "S" selects the product/federal tables; any other
                ' combination copies from earlier items in this inbox. The CASE reports 'P' when
                ' CodigoServico is null or 0, otherwise 'S'.
                If PRD = "S" Or TurboSPED = "S" Then

                    'Produtos e Serviços
                    SQL = "select TipoItem = case when isnull(CodigoServico,0) = 0 then 'P' else 'S' end,"
                    SQL += " CodigoProduto = p.Produto,"
                    SQL += " EAN = p.CB,"
                    SQL += " p.Descricao,"
                    SQL += " NCM = p.capitulo + p.item,"
                    SQL += " Unidade = p.UnidadeEstoque,"
                    SQL += " CFOPItem = '',"
                    SQL += " OrigemMercadoria = '0',"
                    SQL += " Tributacao = '',"
                    SQL += " CodigoServicoISS = p.CodigoServico,"
                    SQL += " SitTribISSQN = '',"
                    SQL += " f.CSTPisSaida, "
                    SQL += " f.CSTCofinsSaida"
                    SQL += " from Produtos p with (nolock), ProdutosFederal f with (nolock)"
                    SQL += " where p.cnpjcpfMandatorio = '99999999999999'"
                    SQL += " and p.Produto = f.Produto"
                    SQL += " and p.Produto = ?"
                    ' Product is added before the optional Descricao because that matches the
                    ' placeholder order.
                    cmd.Parameters.AddWithValue("Produto", If(CodigoItem, ""))
                    If Not ProcuraNovamente Then
                        ' The date is inlined as a quoted yyyy/MM/dd literal rather than passed as
                        ' a parameter, and it is applied only on the first pass.
                        SQL += " and " & Funcoes.aspas(Format(DataBase, "yyyy/MM/dd")) & " between vigenciainicio and vigenciafinal"
                    End If
                    SQL += Funcoes.AjustaAtividade(IndAtiv, "f")
                    If DescItem.Trim.Length <> 0 Then
                        SQL += " and p.descricao = ?"
                        cmd.Parameters.AddWithValue("Descricao", DescItem)
                    End If
                    ' Newest vigência end first, so when the undated second pass matches several
                    ' tax periods, Read takes the latest one.
                    SQL += " order by f.VigenciaFinal desc"

                Else
                    'Serviços
                    SQL = "select top 1 "
                    SQL += "TipoItem,"
                    SQL += "CodigoProduto,"
                    SQL += "EAN,"
                    SQL += "Descricao, "
                    SQL += "NCM,"
                    SQL += "Unidade,"
                    SQL += "CFOPItem,"
                    SQL += "OrigemMercadoria,"
                    SQL += "Tributacao,"
                    SQL += "CodigoServicoISS,"
                    SQL += "SitTribISSQN,"
                    SQL += " CSTPisSaida = i.TributacaoPIS, "
                    SQL += " CSTCofinsSaida = i.TributacaoCOFINS"
                    ' Item history: top 1 ordered by the note's DataEmissao, then EAN, both
                    ' descending, so the most recent note containing this code wins.
                    SQL += " from TORROREXNota1Item i, TORROREXNota1 n"
                    SQL += " where i.Serie = n.Serie"
                    SQL += " and i.Numero  = n.Numero"
                    SQL += " and i.CaixaEntrada = n.CaixaEntrada"
                    SQL += " and i.CaixaEntrada = ?"
                    ' CaixaEntrada is added before CodigoProduto and Descricao, in the same order
                    ' as the placeholders.
                    cmd.Parameters.AddWithValue("CaixaEntrada", If(CaixaEntrada, ""))
                    SQL += " and i.CodigoProduto = ?"
                    cmd.Parameters.AddWithValue("CodigoProduto", If(CodigoItem, ""))
                    If DescItem.Trim.Length <> 0 Then
                        SQL += " and i.descricao = ?"
                        cmd.Parameters.AddWithValue("Descricao", DescItem)
                    End If
                    SQL += " order by n.DataEmissao DESC, i.EAN DESC"
                End If

                If DB.State = ConnectionState.Closed Then DB.Open()
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader

                ' Only the first row is used.
                If RS.Read Then
                    TipoItem = RS("TipoItem").ToString.Trim
                    EAN = RS("EAN").ToString.Trim
                    Descricao = RS("Descricao").ToString.Trim
                    ' DescItem is ByVal, so this reassignment does not reach the caller.
                    DescItem = RS("Descricao").ToString.Trim
                    NCM = RS("NCM").ToString.Trim
                    Unidade = RS("Unidade").ToString.Trim
                    If CFOPItem.Trim.Length = 0 Then CFOPItem = RS("CFOPItem").ToString.Trim
                    OrigemMercadoria = RS("OrigemMercadoria").ToString.Trim
                    If Tributacao.Trim.Length = 0 Then Tributacao = RS("Tributacao").ToString.Trim
                    CodigoServicoISS = RS("CodigoServicoISS").ToString.Trim
                    SitTribISSQN = RS("SitTribISSQN").ToString.Trim
                    CSTPis = RS("CSTPisSaida").ToString.Trim
                    CSTCofins = RS("CSTCofinsSaida").ToString.Trim
                    RS.Close()
                    Exit Do
                End If
                RS.Close()

                ' Reached only on a miss. For example, PRD="N" and TurboSPED="N" with no history
                ' row exits the loop silently. The tax block below is then skipped and the
                ' function returns True with the item fields still empty. A value such as PRD=""
                ' instead shows "not found" and returns False.
                If PRD = "S" Or TurboSPED = "S" Then
                    If Not ProcuraNovamente Then
                        MsgBox("Não ha Vigência de Impostos desse Produto para a data da Nota Fiscal.", MsgBoxStyle.Information, "MENSAGEM")
                        ProcuraNovamente = True
                    Else
                        If Not (PRD = "N" And TurboSPED = "N") Then
                            MsgBox("Produto não Localizado!", MsgBoxStyle.Information, "MENSAGEM")
                            Exit Function
                        End If
                        Exit Do
                    End If
                Else
                    If Not (PRD = "N" And TurboSPED = "N") Then
                        MsgBox("Produto não Localizado!", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If
                    Exit Do
                End If

            Loop

            ' Tax lookups run only for the product branch; history items keep the CSTs copied from
            ' the earlier note.
            If PRD = "S" Or TurboSPED = "S" Then

                cmd.Parameters.Clear()
                ' Tipo 'S' call for this product, UF and date. It supplies the ICMS CST and rates;
                ' parameters go in the order Produto, UF, IndAtivProd.
                SQL = "exec PrTORROREXRecuperaImpostos2 "
                SQL += "@Tipo = 'S',"
                SQL += "@Produto = ?,"
                cmd.Parameters.AddWithValue("Produto", If(CodigoItem, ""))
                SQL += "@UF = ?,"
                cmd.Parameters.AddWithValue("UF", If(UF, ""))
                SQL += "@DataReferencia = " & Funcoes.aspas(Format(DataBase, "yyyy/MM/dd")) & ","
                SQL += "@IndAtivProd = ?"
                cmd.Parameters.AddWithValue("IndAtivProd", If(IndAtiv, ""))
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Tributacao = RS("CST").ToString.Trim
                    ' The comma is replaced because Val reads only a dot as the decimal separator.
                    ' For example, "12,5" becomes Val("12.5") = 12.5, formatted "12.50", whereas
                    ' Val("12,5") would stop at 12.
                    ICMS = Format(Val(RS("ICMSAliqFinalOpeInt").ToString.Trim.Replace(",", ".")), "#0.00")
                    ' The reduction is set only when it is non-zero; otherwise it stays empty from
                    ' the reset at the top.
                    If Val(RS("ICMSReducOpeInt").ToString.Trim.Replace(",", ".")) <> 0 Then ICMSReducOpeInt = Format(Val(RS("ICMSReducOpeInt").ToString.Trim.Replace(",", ".")), "#0.00")
                    ICMSAliqOpeInt = Format(Val(RS("ICMSAliqOpeInt").ToString.Trim.Replace(",", ".")), "#0.00")
                End If
                RS.Close()

                cmd.Parameters.Clear()
                ' Tipo 'F' call without UF. It overwrites the PIS/COFINS CSTs read from the
                ' product query and takes the rates as trimmed text without reformatting.
                SQL = "exec PrTORROREXRecuperaImpostos2 "
                SQL += "@Tipo = 'F',"
                SQL += "@Produto = ?,"
                cmd.Parameters.AddWithValue("Produto", If(CodigoItem, ""))
                SQL += "@DataReferencia = " & Funcoes.aspas(Format(DataBase, "yyyy/MM/dd")) & ","
                SQL += "@IndAtivProd = ?"
                cmd.Parameters.AddWithValue("IndAtivProd", If(IndAtiv, ""))
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then
                    CSTPis = RS("CSTPisSaida").ToString.Trim
                    CSTCofins = RS("CSTCofinsSaida").ToString.Trim
                    PIS = RS("LRealPISAliq").ToString.Trim
                    COFINS = RS("LRealCOFINSAliq").ToString.Trim
                End If

                ' An empty TipoItem ends with the default False.
                If TipoItem.Trim.Length = 0 Then
                    Exit Function
                End If

            End If

            Return True

        Catch ex As OleDbException
            ' Errors are reported to the user here and the function falls through to return False.
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox("Mensagem do Processamento: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' Also runs after Exit Function, so every exit path closes the connection and empties
            ' the parameter list.
            If DB.State = ConnectionState.Open Then DB.Close()
            cmd.Parameters.Clear()
        End Try

    End Function

    ''' <summary>
    ''' Unlike BuscaDadosProdutos, failures are rethrown as a plain Exception with a prefixed
    ''' message, so the caller must catch them. DataInicio and DataFinal must convert to Date.
    ''' </summary>
    Public Sub PopulaGridNotas(ByRef DataGridView1 As DataGridView, ByVal Opcao As String, _
                               ByVal NumeroEspecifico As String, _
                               ByVal DataInicio As String, _
                               ByVal DataFinal As String)
        Try

            ' The grid is unbound and emptied first, so columns from a previous listing do not
            ' remain.
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.Columns.Clear()
            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Parameters.Clear()
            SQL = "select Serie,"
            SQL += "Numero,"
            If Opcao = "<todos>" Then SQL += "ModeloDocumento = ISNULL(ModeloDocumento,'01'),"
            SQL += "DataEmissao,"
            SQL += "CnpjCpf,"
            SQL += "RazaoSocial,"
            SQL += "ValorTotal,"
            SQL += "CnpjCPFEmitente,"
            SQL += "ComandoNFP,"
            SQL += "EntradaSaida = case when TipoEntrada = 'X' then 'E' else 'S' end,"
            ' The apuração date falls back to DataEntradaSaida, then DataEmissao. The same
            ' expression is reused in the date filters below.
            SQL += "DataEntradaSaidaApuracao = Isnull(DataEntradaSaidaApuracao,isnull(DataEntradaSaida, DataEmissao)),"
            SQL += "DataHoraImpSPED,"
            SQL += "u.Nome as [Usuario],"
            ' Positions are 1-based in SQL Server. The creation date is characters 29–47 of
            ' LogAlteracao, and the user join at the next line matches characters 10–20 against
            ' the cpf column.
            SQL += "SUBSTRING(LogAlteracao, 29, 19) as [Data Criação]"
            SQL += " from TORROREXNota1 (nolock)"
            SQL += " left join [branco].lanrobex.dbo.TORROREXUsuariosAdmin u on (u.cpf=SUBSTRING(LogAlteracao, 10, 11))"
            SQL += " where CaixaEntrada = ?"
            cmd.Parameters.AddWithValue("CaixaEntrada", If(CaixaEntrada, ""))
            ' Lists only notes whose ChaveAcessoNFE is null or empty.
            SQL += " and isnull(ChaveAcessoNFE,'') = ''"
            ' Val converts the number before it is inlined, so "12A" filters Numero = 12 and
            ' non-numeric text filters Numero = 0.
            If NumeroEspecifico.Trim.Length <> 0 Then SQL += " and Numero = " & Val(NumeroEspecifico)
            If Opcao <> "<todos>" Then

                SQL += " and ISNULL(ModeloDocumento,'01') = ?"
                ' The first two characters of the option are the model code; for example, "01-NF
                ' Entrada (mod. 01)" gives "01".
                cmd.Parameters.AddWithValue("ModeloDocumento", Left(Opcao, 2))

                If Left(Opcao, 2) = "01" Then

                    ' For model 01, only this exact label filters by apuração date and
                    ' TipoEntrada. Any other 01 option filters by DataEmissao and TipoSaida.
                    If Opcao = "01-NF Entrada (mod. 01)" Then

                        ' CType throws on text that is not a date, and the catch below turns that
                        ' into a "Mensagem do Processamento" exception. Both bounds are inclusive.
                        SQL += " and Isnull(DataEntradaSaidaApuracao,isnull(DataEntradaSaida, DataEmissao)) >= " & Funcoes.aspas(Format(CType(DataInicio, Date), "yyyy/MM/dd"))
                        SQL += " and Isnull(DataEntradaSaidaApuracao,isnull(DataEntradaSaida, DataEmissao)) <= " & Funcoes.aspas(Format(CType(DataFinal, Date), "yyyy/MM/dd"))

                        SQL += " and TipoEntrada = 'X'"

                    Else

                        SQL += " and DataEmissao >= " & Funcoes.aspas(Format(CType(DataInicio, Date), "yyyy/MM/dd"))
                        SQL += " and DataEmissao <= " & Funcoes.aspas(Format(CType(DataFinal, Date), "yyyy/MM/dd"))
                        SQL += " and TipoSaida = 'X'"

                    End If
                Else
                    SQL += " and Isnull(DataEntradaSaidaApuracao,isnull(DataEntradaSaida, DataEmissao)) >= " & Funcoes.aspas(Format(CType(DataInicio, Date), "yyyy/MM/dd"))
                    SQL += " and Isnull(DataEntradaSaidaApuracao,isnull(DataEntradaSaida, DataEmissao)) <= " & Funcoes.aspas(Format(CType(DataFinal, Date), "yyyy/MM/dd"))
                End If
            Else
                SQL += " and Isnull(DataEntradaSaidaApuracao,isnull(DataEntradaSaida, DataEmissao)) >= " & Funcoes.aspas(Format(CType(DataInicio, Date), "yyyy/MM/dd"))
                SQL += " and Isnull(DataEntradaSaidaApuracao,isnull(DataEntradaSaida, DataEmissao)) <= " & Funcoes.aspas(Format(CType(DataFinal, Date), "yyyy/MM/dd"))
            End If
            SQL += " order by serie, numero"
            cmd.CommandText = SQL 'monta o script

            ' This local DataSet hides the class field. A new one per call means rows from an
            ' earlier listing are never merged in.
            Dim DataSet As New DataSet
            Dim dataAdapter As New OleDb.OleDbDataAdapter ' cria data adapter
            dataAdapter.SelectCommand = cmd
            ' The table name must match the DataMember set two lines below, or the grid shows
            ' nothing.
            dataAdapter.Fill(DataSet, "Tabela")  'FIXO
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"
            ' Exit Sub still runs Finally, which closes the connection the adapter used.
            Exit Sub

        Catch ex As OleDbException
            ' Callers receive only the message text with this prefix, not the original
            ' OleDbException type.
            Throw New System.Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
            cmd.Parameters.Clear()
        End Try
    End Sub

End Class

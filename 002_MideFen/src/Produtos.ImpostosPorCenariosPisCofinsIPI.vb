Imports TORROREXCripto.Criptografia
Imports MideFen.ConfiguracaoAtalhosSistema


Partial Public Class Produtos

#Region "[ VARIÁVEIS ]"

#End Region

    ''' <summary>
    ''' Looks up the PIS/COFINS scenario for Operacao, EmitAtiv and Regime. It applies that
    ''' scenario's CST and rate values to each listed product that is valid on DataReferencia, and
    ''' fills DTSet table "IMPOSTOS" with one row per matched product. Results come back only
    ''' through DTSet; the Boolean is left at its default, False. Failures surface as exceptions
    ''' whose message starts with a code: "008" when no scenario exists, "009|&lt;IDCenario&gt;"
    ''' when the scenario lacks a value, and "007|..." for a database error, followed by the SQL
    ''' last built.
    ''' </summary>
    Public Function RetornaImpostosPorCenariosPisCofins(ByVal WSClienteXML As String, ByVal DataReferencia As String, ByVal CodigoProduto As String, ByVal Operacao As String, ByVal EmitAtiv As String, ByVal Regime As String, ByRef DTSet As System.Data.DataSet) As Boolean

        '' verifica data de referencia
        If DataReferencia.Trim.Length = 0 Then
            ' An empty date means today, formatted year first, so the quoted string can be
            ' compared in the BETWEEN against VigenciaInicio and VigenciaFinal below.
            DataReferencia = Format(Now, "yyyy/MM/dd")
        End If

        '' Buscando dados iniciais utilizado nos filtros
        Dim SQLFiltro As String = ""
        ' These hold the first matching scenario row. They stay empty when no row matches, and the
        ' checks after the read turn that into errors.
        Dim IDCenario As String = ""
        Dim CSTPis As String = ""
        Dim PISAliq As String = ""
        Dim CSTCofins As String = ""
        Dim COFINSAliq As String = ""

        ' Every statement below runs in sequence through the shared cmd, and the temp tables #p
        ' and #origem exist only within that database session. So the order must be kept: create
        ' #p, fill #p, SELECT INTO #origem, the optional UPDATE, then the final SELECT.
        Try
            '' buscando IMPOSTOS
            DB.ConnectionString = ConnectionStringMYGASGER
            ' The connection is opened only when closed, and Finally closes it whatever the
            ' outcome.
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            '' Buscando IMPOSTOS
            SQLFiltro = "SELECT IDCenario,"
            SQLFiltro += vbLf & " CSTPis,"
            SQLFiltro += vbLf & " PISAliq,"
            SQLFiltro += vbLf & " CSTCofins,"
            SQLFiltro += vbLf & " COFINSAliq"
            SQLFiltro += vbLf & " FROM EFDMatrizCenariosPisCofins with (NOLOCK)"
            SQLFiltro += vbLf & " WHERE"
            SQLFiltro += vbLf & " Operacao = " & Funcoes.aspas(Operacao)
            SQLFiltro += vbLf & " AND EmitAtiv = " & Funcoes.aspas(EmitAtiv)
            SQLFiltro += vbLf & " AND Regime = " & Funcoes.aspas(Regime)

            Debug.Print(SQLFiltro + vbNewLine)
            cmd.CommandText = SQLFiltro
            Dim dr As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader

            ' Only the first row is read; if several scenarios match the same three keys, the rest
            ' are ignored.
            If dr.Read Then
                IDCenario = dr.Item("IDCenario").ToString.Trim
                CSTPis = dr.Item("CSTPis").ToString.Trim
                PISAliq = dr.Item("PISAliq").ToString.Trim
                CSTCofins = dr.Item("CSTCofins").ToString.Trim
                COFINSAliq = dr.Item("COFINSAliq").ToString.Trim
            End If
            ' The reader must be closed before cmd is reused for the statements that follow.
            dr.Close()

            '' valida os dados retornados
            If IDCenario.Trim.Length = 0 Then
                ' The generic Catch below catches this and rethrows it with the same message, so
                ' the caller receives just "008".
                Throw New System.Exception("008") '' produto não possui impostos parametrizados
            End If

            ' Any one of the four values being blank fails the call; for example, scenario 12 with
            ' an empty PISAliq gives "009|12".
            If CSTPis = "" Or PISAliq = "" Or CSTCofins = "" Or COFINSAliq = "" Then
                Throw New System.Exception("009|" & IDCenario) '' impostos sem aliquota de PIS/COFINS
            End If

            Dim MOCSTPis As String = CSTPis.Replace("o.", "s.").Replace("d.", "s.").Replace("x.", "")
            Dim MOPISAliq As String = PISAliq.Replace("o.", "s.").Replace("d.", "s.").Replace("x.", "")
            Dim MOCSTCofins As String = CSTCofins.Replace("o.", "s.").Replace("d.", "s.").Replace("x.", "")
            Dim MOCOFINSAliq As String = COFINSAliq.Replace("o.", "imp.").Replace("d.", "imp.").Replace("x.", "")

            ' Strips an "X." or "x." prefix so the rest is used as is, e.g. "x.01" becomes "01".
            ' Prefixes "o." and "d." are kept for the final SELECT.
            CSTPis = CSTPis.Replace("X.", "").Replace("x.", "")
            PISAliq = PISAliq.Replace("X.", "").Replace("x.", "")
            CSTCofins = CSTCofins.Replace("X.", "").Replace("x.", "")
            COFINSAliq = COFINSAliq.Replace("X.", "").Replace("x.", "")

            ' #p holds the requested product codes for the EXISTS filter on
            ' EFDMatrizProdutosFederal.
            SQLFiltro = "create table #p (ProdutoReferencialSPED char(25) NULL)"
            Debug.Print(SQLFiltro + vbNewLine)
            cmd.CommandText = SQLFiltro
            cmd.ExecuteNonQuery()

            ' CodigoProduto is a "|"-separated list with blank entries skipped, e.g. "A| |B|"
            ' inserts A and B. A repeated code is inserted twice, but the EXISTS filter still
            ' yields each product row once.
            For i As Integer = 0 To CodigoProduto.Split("|"c).Length - 1
                If Not CodigoProduto.Split("|"c)(i).Trim.Length = 0 Then
                    SQLFiltro = "insert #p (ProdutoReferencialSPED) values (" & Funcoes.aspas(CodigoProduto.Split("|"c)(i).Trim) & ")"
                    Debug.Print(SQLFiltro + vbNewLine)
                    cmd.CommandText = SQLFiltro
                    cmd.ExecuteNonQuery()
                End If
            Next

            ' Builds a SELECT ... INTO #origem in which the scenario values become the tax columns
            ' for every matched product row.
            SQLFiltro = " SELECT "
            SQLFiltro += vbLf & " Produto    = f.Produto,"
            ' A CST longer than two characters is inserted verbatim and evaluated as an SQL
            ' expression. A two-character code such as 01 is quoted and becomes the literal '01'.
            If CSTPis.Length > 2 Then
                SQLFiltro += vbLf & " CSTPis      = " & CSTPis & " ,"
            Else
                SQLFiltro += vbLf & " CSTPis      = " & Funcoes.aspas(CSTPis) & " ,"
            End If
            ' The rate is always inserted unquoted, so it must be a number or a valid SQL
            ' expression.
            SQLFiltro += vbLf & " PISAliq     = " & PISAliq & " ,"
            If CSTCofins.Length > 2 Then
                SQLFiltro += vbLf & " CSTCofins       = " & CSTCofins & " ,"
            Else
                SQLFiltro += vbLf & " CSTCofins       = " & Funcoes.aspas(CSTCofins) & " ,"
            End If
            SQLFiltro += vbLf & " COFINSAliq = " & COFINSAliq

            ' EmitAtiv picks which law-reference column pair is copied: 0 gives
            ' LeiPIS0/LeiCOFINS0, 1 gives LeiPIS/LeiCOFINS, 2 gives LeiPIS2/LeiCOFINS2. The final
            ' SELECT reads LEIPIS and LEICOFINS, so EmitAtiv needs to be one of these three
            ' values.
            If EmitAtiv = "0" Then
                SQLFiltro += vbLf & ", LEIPIS = LeiPIS0"
                SQLFiltro += vbLf & ", LEICOFINS = LeiCOFINS0"
            ElseIf EmitAtiv = "1" Then
                SQLFiltro += vbLf & ", LEIPIS = LeiPIS"
                SQLFiltro += vbLf & ", LEICOFINS = LeiCOFINS"
            ElseIf EmitAtiv = "2" Then
                SQLFiltro += vbLf & ", LEIPIS = LeiPIS2"
                SQLFiltro += vbLf & ", LEICOFINS = LeiCOFINS2"
            End If

            SQLFiltro += vbLf & " into #origem"
            SQLFiltro += vbLf & " FROM EFDMatrizProdutosFederal f with (NOLOCK)"
            ' Only product rows whose validity range contains the reference date are taken; a
            ' product with no valid row does not appear in the result.
            SQLFiltro += vbLf & " WHERE " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
            SQLFiltro += vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = f.Produto) "
            Debug.Print(SQLFiltro + vbNewLine)
            cmd.CommandText = SQLFiltro
            cmd.ExecuteNonQuery()

            '' ri
            If Regime.Trim = "1" Then
                SQLFiltro = vbLf & " UPDATE #origem"
                SQLFiltro += vbLf & " SET  CSTPis = CASE"
                SQLFiltro += vbLf & " WHEN CSTPis = '04' then '04' "
                SQLFiltro += vbLf & " WHEN CSTPis = '06' and exists(select 1 from EFDMatrizProdutos a1 WHERE a1.Produto = #origem.Produto AND a1.flagBebidas = 'S') then '06' "
                SQLFiltro += vbLf & " Else '49'"
                SQLFiltro += vbLf & " END"
                Debug.Print(SQLFiltro + vbNewLine)
                cmd.CommandText = SQLFiltro
                cmd.ExecuteNonQuery()

                ' Applies the same rule to the COFINS CST, with the same flagBebidas check.
                SQLFiltro = vbLf & " UPDATE #origem"
                SQLFiltro += vbLf & " SET  CSTCofins = CASE"
                SQLFiltro += vbLf & " WHEN CSTCofins = '04' then '04' "
                SQLFiltro += vbLf & " WHEN CSTCofins = '06' and exists(select 1 from EFDMatrizProdutos a1 WHERE a1.Produto = #origem.Produto AND a1.flagBebidas = 'S') then '06' "
                SQLFiltro += vbLf & " Else '49'"
                SQLFiltro += vbLf & " END"
                Debug.Print(SQLFiltro + vbNewLine)
                cmd.CommandText = SQLFiltro
                cmd.ExecuteNonQuery()
            End If

            ' The final SELECT reads each tax column from the alias given by the first two
            ' characters of the scenario value when those are "o." or "d.". Otherwise it reads
            ' from #origem (alias o).
            SQLFiltro = "SELECT"
            SQLFiltro += vbLf & " o.Produto,"
            If Mid(CSTPis, 1, 2) = "o." Or Mid(CSTPis, 1, 2) = "d." Then
                SQLFiltro += vbLf & Mid(CSTPis, 1, 2) & "CSTPis,"
            Else
                SQLFiltro += vbLf & "o.CSTPis,"
            End If
            If Mid(PISAliq, 1, 2) = "o." Or Mid(PISAliq, 1, 2) = "d." Then
                SQLFiltro += vbLf & Mid(PISAliq, 1, 2) & "PISAliq,"
            Else
                SQLFiltro += vbLf & "o.PISAliq,"
            End If
            If Mid(CSTCofins, 1, 2) = "o." Or Mid(CSTCofins, 1, 2) = "d." Then
                SQLFiltro += vbLf & Mid(CSTCofins, 1, 2) & "CSTCofins,"
            Else
                SQLFiltro += vbLf & "o.CSTCofins,"
            End If
            If Mid(COFINSAliq, 1, 2) = "o." Or Mid(COFINSAliq, 1, 2) = "d." Then
                SQLFiltro += vbLf & Mid(COFINSAliq, 1, 2) & "COFINSAliq"
            Else
                SQLFiltro += vbLf & "o.COFINSAliq"
            End If
            SQLFiltro += vbLf & ", LEIPIS"
            SQLFiltro += vbLf & ", LEICOFINS"
            SQLFiltro += vbLf & " from #origem o with (NOLOCK)"
            Debug.Print(SQLFiltro + vbNewLine)

            cmd.CommandText = SQLFiltro

            Dim da As New System.Data.OleDb.OleDbDataAdapter()
            da.SelectCommand = cmd
            ' Fill runs cmd and adds the rows to DTSet table "IMPOSTOS"; if that table already
            ' holds rows, the new ones are appended.
            da.Fill(DTSet, "IMPOSTOS")

        Catch Ex1 As System.Data.OleDb.OleDbException
            ' A database error carries code 007 plus the SQL text last assigned, which is the
            ' statement being built or run when it failed.
            Throw New System.Exception("007|" & Ex1.Message & " - SQL: " & SQLFiltro)
        Catch Ex As Exception
            ' Builds a summary with the scenario, the product list, the upper-cased error and the
            ' client XML. Any failure while building it is swallowed, so the original error
            ' message still reaches the caller.
            Try
                Dim msg As String = ""
                msg += "Cenario        = " & IDCenario.Trim & vbCrLf
                msg += "Referencial    = " & CodigoProduto & vbCrLf
                msg += "Erro Enviado Ao Cliente = " & Ex.Message.ToUpper.Trim

                msg += vbCrLf & vbCrLf & "XML do Cliente:" '' Nunca Alterar
                msg += vbCrLf & WSClienteXML & vbCrLf
                msg += vbCrLf & "Mensagem enviada automaticamente pelo sistema. Não Responder"

            Catch ExMAIL As Exception
            End Try
            '' dispara Excessao pro cliente
            Throw New System.Exception(Ex.Message)
        Finally
            ' Runs on success and on error alike, so the connection does not stay open after the
            ' call.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' IPI counterpart of the PIS/COFINS method, with the same scenario lookup, product list,
    ''' validity filter, error codes and DTSet table "IMPOSTOS". It differs in using a single CST
    ''' and rate, having no Regime-based CST rewrite, and ending with Return False.
    ''' </summary>
    Public Function RetornaImpostosPorCenariosIPI(ByVal WSClienteXML As String, ByVal DataReferencia As String, ByVal CodigoProduto As String, ByVal Operacao As String, ByVal EmitAtiv As String, ByVal Regime As String, ByRef DTSet As System.Data.DataSet) As Boolean

        '' verifica data de referencia
        If DataReferencia.Trim.Length = 0 Then DataReferencia = Format(Now, "yyyy/MM/dd")

        '' Buscando dados iniciais utilizado nos filtros
        Dim SQLFiltro As String = ""
        Dim IDCenario As String = ""
        Dim CSTIPI As String = ""
        Dim AliqIPI As String = ""

        Try
            '' buscando IMPOSTOS
            DB.ConnectionString = ConnectionStringMYGASGER
            If DB.State = ConnectionState.Closed Then DB.Open()

            '' Buscando IMPOSTOS
            SQLFiltro = "SELECT IDCenario,"
            SQLFiltro += vbLf & " CSTIPI,"
            SQLFiltro += vbLf & " AliqIPI"
            SQLFiltro += vbLf & " FROM EFDMatrizCenariosIPI with (NOLOCK)"
            SQLFiltro += vbLf & " WHERE"
            SQLFiltro += vbLf & " Operacao = " & Funcoes.aspas(Operacao)
            SQLFiltro += vbLf & " AND EmitAtiv = " & Funcoes.aspas(EmitAtiv)
            SQLFiltro += vbLf & " AND Regime = " & Funcoes.aspas(Regime)

            Debug.Print(SQLFiltro + vbNewLine)
            cmd.CommandText = SQLFiltro
            Dim dr As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader

            If dr.Read Then
                IDCenario = dr.Item("IDCenario").ToString.Trim
                CSTIPI = dr.Item("CSTIPI").ToString.Trim
                AliqIPI = dr.Item("AliqIPI").ToString.Trim
            End If
            dr.Close()

            '' valida os dados retornados
            If IDCenario.Trim.Length = 0 Then Throw New System.Exception("008") '' produto não possui impostos parametrizados
            ' Either value being blank fails the call with "009|" plus the scenario id.
            If CSTIPI = "" Or AliqIPI = "" Then Throw New System.Exception("009|" & IDCenario) '' impostos sem aliquota de IPI

            Dim MOCSTIPI As String = CSTIPI.Replace("o.", "s.").Replace("d.", "s.").Replace("x.", "")
            Dim MOAliqIPI As String = AliqIPI.Replace("o.", "s.").Replace("d.", "s.").Replace("x.", "")

            ' "X." and "x." prefixes are stripped in two passes; "o." and "d." remain, to choose
            ' the alias in the final SELECT.
            CSTIPI = CSTIPI.Replace("X.", "")
            AliqIPI = AliqIPI.Replace("X.", "")

            CSTIPI = CSTIPI.Replace("x.", "")
            AliqIPI = AliqIPI.Replace("x.", "")

            SQLFiltro = "create table #p (ProdutoReferencialSPED char(25) NULL)"
            Debug.Print(SQLFiltro + vbNewLine)
            cmd.CommandText = SQLFiltro
            cmd.ExecuteNonQuery()

            ' Handles the "|"-separated list the same way as the PIS/COFINS method, skipping blank
            ' entries.
            For i As Integer = 0 To CodigoProduto.Split("|"c).Length - 1
                If Not CodigoProduto.Split("|"c)(i).Trim.Length = 0 Then
                    SQLFiltro = "insert #p (ProdutoReferencialSPED) values (" & Funcoes.aspas(CodigoProduto.Split("|"c)(i).Trim) & ")"
                    Debug.Print(SQLFiltro + vbNewLine)
                    cmd.CommandText = SQLFiltro
                    cmd.ExecuteNonQuery()
                End If
            Next

            SQLFiltro = " SELECT "
            SQLFiltro += vbLf & " Produto     = f.Produto,"
            ' Unlike the PIS/COFINS version, the CST is always inserted unquoted. A code like 50
            ' therefore becomes the number 50, and a longer value is evaluated as an expression.
            SQLFiltro += vbLf & " CSTIPI      = " & CSTIPI & " ,"
            SQLFiltro += vbLf & " AliqIPI     = " & AliqIPI

            ' EmitAtiv 0, 1 or 2 selects LeiIPI0, LeiIPI or LeiIPI2 as LEI, which the final SELECT
            ' reads.
            If EmitAtiv = "0" Then
                SQLFiltro += vbLf & ", LEI = LeiIPI0"
            ElseIf EmitAtiv = "1" Then
                SQLFiltro += vbLf & ", LEI = LeiIPI"
            ElseIf EmitAtiv = "2" Then
                SQLFiltro += vbLf & ", LEI = LeiIPI2"
            End If
            SQLFiltro += vbLf & " into #origem"
            SQLFiltro += vbLf & " FROM EFDMatrizProdutosFederal f with (NOLOCK)"
            SQLFiltro += vbLf & " WHERE " & Funcoes.aspas(DataReferencia) & " BETWEEN VigenciaInicio AND VigenciaFinal"
            SQLFiltro += vbLf & " and exists (select 1 from #p with (NOLOCK) where #p.ProdutoReferencialSPED = f.Produto) "
            Debug.Print(SQLFiltro + vbNewLine)
            cmd.CommandText = SQLFiltro
            cmd.ExecuteNonQuery()

            SQLFiltro = "SELECT"
            SQLFiltro += vbLf & " o.Produto,"
            ' Uses the same alias choice as the PIS/COFINS method: an "o." or "d." prefix names
            ' the source alias, otherwise the value comes from #origem.
            If Mid(CSTIPI, 1, 2) = "o." Or Mid(CSTIPI, 1, 2) = "d." Then
                SQLFiltro += vbLf & Mid(CSTIPI, 1, 2) & "CSTIPI,"
            Else
                SQLFiltro += vbLf & "o.CSTIPI,"
            End If

            If Mid(AliqIPI, 1, 2) = "o." Or Mid(AliqIPI, 1, 2) = "d." Then
                SQLFiltro += vbLf & Mid(AliqIPI, 1, 2) & "AliqIPI"
            Else
                SQLFiltro += vbLf & "o.AliqIPI"
            End If
            SQLFiltro += vbLf & ", LEI"
            SQLFiltro += vbLf & " from #origem o with (NOLOCK)"
            Debug.Print(SQLFiltro + vbNewLine)

            cmd.CommandText = SQLFiltro

            Dim da As New System.Data.OleDb.OleDbDataAdapter()
            da.SelectCommand = cmd
            da.Fill(DTSet, "IMPOSTOS")

        Catch Ex1 As System.Data.OleDb.OleDbException
            ' Database errors carry code 007 together with the SQL text last assigned.
            Throw New System.Exception("007|" & Ex1.Message & " - SQL: " & SQLFiltro)


        Catch Ex As Exception
            Try
                Dim msg As String = ""
                msg += "Cenario        = " & IDCenario.Trim & vbCrLf
                msg += "Referencial    = " & CodigoProduto & vbCrLf
                msg += "Erro Enviado Ao Cliente = " & Ex.Message.ToUpper.Trim

                msg += vbCrLf & vbCrLf & "XML do Cliente:" '' Nunca Alterar
                msg += vbCrLf & WSClienteXML & vbCrLf
                msg += vbCrLf & "Mensagem enviada automaticamente pelo sistema. Não Responder"

            Catch ExMAIL As Exception
            End Try
            '' dispara Excessao pro cliente
            Throw New System.Exception(Ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        ' Reached only when no exception escaped; the data itself is returned through DTSet.
        Return False
    End Function

    ''' <summary>
    ''' Writes one Produtos row inside a transaction. Acao "I" runs the statement returned by
    ''' MontaStringINSERTProdutos, and Acao "A" builds an UPDATE from this instance's fields.
    ''' </summary>
    Public Sub SalvarRegistrosImpPVA(ByVal IndAtiv As String, ByVal Acao As String, ByRef DataGridView2 As DataGridView, ByRef dtgEAN As DataGridView, ByRef dtg0205 As DataGridView, ByVal VincularCaixaEntradaProdutosCB As String, ByVal PRD As String, ByVal TSPED As String, ByVal PrecisaEnviarEmailGrupoProdutos As Boolean, ByVal NomeBuffer As String, ByVal IDCentralizador As String, ByVal NomeCentralizador As String, ByVal CaixaEntrada As String, ByVal NomeCaixaEntrada As String, ByVal RegimeEspecialICMS As String, ByVal RegimeBenefEspICMS As String, Optional ByVal VIEWProdutos As Boolean = False)

        Try

            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            ' The transaction is attached to cmd so that the statement below runs inside it;
            ' objTran and cmd are shared members.
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            '' INSERT
            '''''''''''''''''''''
            If Acao = "I" Then

                SQL = MontaStringINSERTProdutos("Produtos", True, TSPED)
            Else
                '' UPDATE
                '''''''''''''''''''''
                If Acao = "A" Then

                    SQL = "UPDATE Produtos SET "

                    SQL = SQL & "CB = " & Funcoes.aspas(CB) & ","
                    SQL = SQL & "ProdutoRegistroSped = " & Funcoes.aspas(ProdutoRegistroSped) & ","
                    SQL = SQL & "Apelido = " & Funcoes.aspas(Apelido) & ","
                    ' Descriptions are trimmed and their line feeds removed before saving, so "
                    ' Oleo" & vbLf & "20W " is stored as "Oleo20W".
                    SQL = SQL & "Descricao = " & Funcoes.aspas(Descricao.Trim.Replace(vbLf, "")) & ","
                    SQL = SQL & "DescricaoFiscal = " & Funcoes.aspas(DescricaoFiscal.Trim.Replace(vbLf, "")) & ","
                    SQL = SQL & "UnidadeEstoque = " & Funcoes.aspas(UnidadeEstoque) & ","
                    SQL = SQL & "TipoItem = " & Funcoes.aspas(TipoItem) & ","
                    SQL = SQL & "GeneroItem = " & Funcoes.aspas(GeneroItem) & ","
                    SQL = SQL & "Capitulo = " & Funcoes.aspas(Capitulo) & ","
                    SQL = SQL & "Item = " & Funcoes.aspas(ItemNCM) & ","
                    SQL = SQL & "IndicadorPropriedade = " & Funcoes.aspas(IndicadorPropriedade) & ","
                    SQL = SQL & "CodigoServico = " & Funcoes.aspas(CodigoServico)
                    ' The row is matched by the fixed cnpjcpfMandatorio value together with
                    ' Produto, so only that product's row is updated.
                    SQL = SQL & " WHERE cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999")
                    SQL = SQL & " AND Produto = " & Funcoes.aspas(Produto)
                End If
            End If

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            objTran.Commit()
        Catch Ex1 As System.Data.OleDb.OleDbException
            Dim msg = Ex1.Message
            ' Rolls back only while the transaction still has a connection, meaning it has not yet
            ' been committed or rolled back. Both error paths rethrow with the product code and
            ' the original message.
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then
                objTran.Rollback()
            End If

            '' dispara Excessao pro cliente
            Throw New System.Exception("Ocorreu um erro ao salvar o produto " & Produto & ":" + msg)
        Catch Ex As Exception
            Dim msg = Ex.Message

            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then
                objTran.Rollback()
            End If

            '' dispara Excessao pro cliente
            Throw New System.Exception("Ocorreu um erro ao salvar o produto " & Produto & ":" + msg)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills DTSet table "Cenario" with every column of the EFDMatrizCenarios rows whose IDCenario
    ''' matches. The Boolean is left at its default, False, and any error is rethrown as a plain
    ''' Exception carrying only its message.
    ''' </summary>
    Public Function BuscarCenarios(ByVal IDCenario As String, ByRef DTSet As System.Data.DataSet) As Boolean

        Dim SQLFiltro As String = ""

        Try
            '' buscando IMPOSTOS
            DB.ConnectionString = ConnectionStringMYGASGER
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            '' Buscando IMPOSTOS
            SQLFiltro = " SELECT * "
            SQLFiltro += "FROM EFDMatrizCenarios "
            SQLFiltro += "WHERE IDCenario =" & Funcoes.aspas(IDCenario)

            cmd.CommandText = SQLFiltro
            cmd.ExecuteNonQuery()

            Dim da As New System.Data.OleDb.OleDbDataAdapter()
            da.SelectCommand = cmd
            ' Rows are appended if DTSet already has a "Cenario" table.
            da.Fill(DTSet, "Cenario")

        Catch Ex As Exception
            Throw New System.Exception(Ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Function

End Class

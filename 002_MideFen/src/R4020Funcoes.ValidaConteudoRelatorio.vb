' Validates and maintains R4020 events held in the centralizing database, and prints a report of
' them. Every method follows the same pattern: it points the shared DB connection at
' ConnectionStringCENTRALIZADOR, opens it if closed, builds SQL text in the shared SQL field with
' values quoted by Funcoes.aspas, runs it through the shared cmd and RS, and closes the connection
' in Finally. Filters come from instance fields such as Ano, Mes, CaixaEntrada, ID and cnpjBenef,
' so callers must fill these before calling. Database errors reach callers as a plain Exception
' whose message carries a prefix.
Imports RalvaNia 
Imports RalvaNia.wsTORROREXMonitor
Imports System.Math

Partial Public Class R4020Funcoes

    ''' <summary>
    ''' Gathers every problem found into MensagemErro instead of stopping at the first one, so the
    ''' caller can show all of them together.
    ''' </summary>
    Public Function ValidaConteudo()

        ValidaConteudo = True
        MensagemErro = ""

        If indRetif.Trim.Length = 0 Then
            MensagemErro &= "Informe [1] para arquivo original ou [2] para arquivo de retificação" & vbNewLine
        End If

        ' VB And does not short-circuit, so both sides are evaluated; the receipt number is
        ' required only when indRetif is "2".
        If indRetif.Trim = "2" And nrRecibo.Trim.Length = 0 Then
            MensagemErro &= "O preenchimento do número do recibo é obrigatório em casos de arquivo de retificação." & vbNewLine
        End If

        ' This check runs before the Try, so if perApur is not a valid date, CDate's exception
        ' reaches the caller without the "Mensagem: " prefix. Example: a perApur in month 3 with
        ' Mes "4" adds the message.
        If CDate(perApur).Year <> Funcoes.MyVal(Ano) Or CDate(perApur).Month <> Funcoes.MyVal(Mes) Then
            MensagemErro &= "Período da Apuração informado não é  mesmo da Competência selecionada." & vbNewLine
        End If

        Try

            ' The connection string is set before the state check, unlike
            ' ExcluiTodosRegistrosR4020OrigemViewDormeniaNaCompetencia, which sets it only when
            ' the connection is closed.
            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL += " natRend "
            SQL += " from R4020REINFIdePgto b with (NOLOCK)"
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            ' In SQL Server, SUBSTRING starting at 0 with length 8 returns the first seven
            ' characters, so it matches Mid(CaixaEntrada, 1, 7). Example: a CaixaEntrada of
            ' "ABCDEFGHIJ" is compared as "ABCDEFG", so any inbox sharing those seven characters
            ' counts.
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(Me.CaixaEntrada, 1, 7))
            SQL += " order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' Only existence matters here: the selected natRend is ignored, and the message is
            ' added when not even one payment identification row exists.
            If Not RS.Read Then
                MensagemErro &= "Nenhuma Identificação de rendimento informada." & vbNewLine
            End If
            RS.Close()

            SQL = "select "
            SQL += " natRend "
            SQL += " from R4020REINFIdePgto b with (NOLOCK)"
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(Me.CaixaEntrada, 1, 7))
            ' The inner query links InfoPgto to IdePgto only by ID and by Sequencial_idePgto =
            ' Sequencial. Each IdePgto row without a payment row yields one message, so two such
            ' rows give two lines.
            SQL += " and not exists ("
            SQL += "    select 1 from R4020REINFInfoPgto a where a.ID = b.ID and a.Sequencial_idePgto = b.Sequencial"
            SQL += " ) "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            While RS.Read
                MensagemErro &= "Código da Natureza do rendimento " & RS("natRend").ToString.Trim & " sem Informações relativas ao rendimento pago/creditado." & vbNewLine
            End While
            RS.Close()

        Catch ex As Exception
            ' Callers receive a new Exception carrying only the original message with this prefix.
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        ' Any message, from the field checks or from either query, turns the result False.
        If MensagemErro.Length > 0 Then
            ValidaConteudo = False
        End If

    End Function

    Public Function QuantidadeEventosExistentesParaEsteBeneficiarioNaCompetencia() As Long

        QuantidadeEventosExistentesParaEsteBeneficiarioNaCompetencia = 0

        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL += " count(*) as Quantidade "
            SQL += " from R4020REINF with (NOLOCK)"
            SQL += " where "
            SQL += "     Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            ' The year, month, seven-character inbox prefix and beneficiary CNPJ together define
            ' the competence scope being counted.
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(Me.CaixaEntrada, 1, 7))
            SQL += " and cnpjBenef = " & Funcoes.aspas(cnpjBenef)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                ' count(*) always returns one row, so the result is 0 when nothing matches.
                QuantidadeEventosExistentesParaEsteBeneficiarioNaCompetencia = Val(RS("Quantidade").ToString.Trim)
            End If
            RS.Close()

        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Function

    Public Sub ExcluiTodosRegistrosR4020OrigemViewDormeniaNaCompetencia()

        Try

            ' The connection string is assigned only when the connection is closed, so an already
            ' open DB is reused as it is.
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            ' SELECT INTO creates the #Eventos temporary table. Every DELETE below is in the same
            ' batch and session and depends on it, so the statements must be sent together.
            SQL = "select r.Ano, r.Mes, r.CaixaEntrada, r.ID "
            SQL += " into #Eventos "
            SQL += " from R4020REINF r (nolock)"
            SQL += " where r.OrigemRegistro = " & Funcoes.aspas("VIEW_DORMENIA")
            SQL += " and r.Ano = " & Funcoes.aspas(Ano)
            SQL += " and r.Mes = " & Funcoes.aspas(Mes)
            ' The candidate events are matched on the full CaixaEntrada here, while the log lookup
            ' below compares only the seven-character prefixes.
            SQL += " and r.CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            ' Events are kept when a log row for the current tpAmb has a protocol number and
            ' either cdStatus 2 with cdStatusEve 0, or cdStatus 1 with a blank cdStatusEve. All
            ' other matching events are deleted.
            SQL += " and not exists (select ID from REINFLogTransmissao l "
            SQL += "                where "
            SQL += "                l.ID = r.ID "
            SQL += "                and SUBSTRING(l.CaixaEntrada,0,8) = SUBSTRING(r.CaixaEntrada,0,8) "
            SQL += "                and l.Ano = r.Ano "
            SQL += "                and l.Mes = r.Mes "
            SQL += "                and l.tpAmb = " & Funcoes.aspas(Diversos.Reinv_var_tpAmb)
            SQL += "                and (    (isnull(l.NumeroProtocolo,'') <> '' and l.cdStatus = '2' and l.cdStatusEve = '0') "
            SQL += "                      or (isnull(l.NumeroProtocolo,'') <> '' and l.cdStatus = '1' and isnull(l.cdStatusEve,'') = '') "
            SQL += "                    ) "
            SQL += "                ) "
            SQL += vbNewLine
            ' The parent R4020REINF rows can be deleted first because the child deletes match
            ' against #Eventos, not against the parent table.
            SQL += "Delete from R4020REINF "
            SQL += " where exists ( "
            SQL += "    Select 1 from #Eventos r2 "
            SQL += "    where R4020REINF.CaixaEntrada = r2.CaixaEntrada "
            SQL += "    and R4020REINF.Ano = r2.Ano "
            SQL += "    and R4020REINF.Mes = r2.Mes "
            SQL += "    and R4020REINF.ID = r2.ID "
            SQL += " ) "
            SQL += vbNewLine
            SQL += "Delete from R4020REINFIdePgto "
            SQL += " where exists ( "
            SQL += "    Select 1 from #Eventos r2 "
            SQL += "    where R4020REINFIdePgto.CaixaEntrada = r2.CaixaEntrada "
            SQL += "    and R4020REINFIdePgto.Ano = r2.Ano "
            SQL += "    and R4020REINFIdePgto.Mes = r2.Mes "
            SQL += "    and R4020REINFIdePgto.ID = r2.ID "
            SQL += " ) "
            SQL += vbNewLine
            SQL += "Delete from R4020REINFInfoPgto "
            SQL += " where exists ( "
            SQL += "    Select 1 from #Eventos r2 "
            SQL += "    where R4020REINFInfoPgto.CaixaEntrada = r2.CaixaEntrada "
            SQL += "    and R4020REINFInfoPgto.Ano = r2.Ano "
            SQL += "    and R4020REINFInfoPgto.Mes = r2.Mes "
            SQL += "    and R4020REINFInfoPgto.ID = r2.ID "
            SQL += " ) "
            SQL += vbNewLine
            SQL += "Delete from R4020REINFInfoProcRet "
            SQL += " where exists ( "
            SQL += "    Select 1 from #Eventos r2 "
            SQL += "    where R4020REINFInfoProcRet.CaixaEntrada = r2.CaixaEntrada "
            SQL += "    and R4020REINFInfoProcRet.Ano = r2.Ano "
            SQL += "    and R4020REINFInfoProcRet.Mes = r2.Mes "
            SQL += "    and R4020REINFInfoProcRet.ID = r2.ID "
            SQL += " ) "
            SQL += vbNewLine
            SQL += "Delete from R4020REINFInfoProcJudIdeAdv "
            SQL += " where exists ( "
            SQL += "    Select 1 from #Eventos r2 "
            SQL += "    where R4020REINFInfoProcJudIdeAdv.CaixaEntrada = r2.CaixaEntrada "
            SQL += "    and R4020REINFInfoProcJudIdeAdv.Ano = r2.Ano "
            SQL += "    and R4020REINFInfoProcJudIdeAdv.Mes = r2.Mes "
            SQL += "    and R4020REINFInfoProcJudIdeAdv.ID = r2.ID "
            SQL += " ) "
            SQL += vbNewLine

            cmd.CommandText = SQL
            ' The whole multi-statement batch runs in one ExecuteNonQuery call, and the
            ' affected-row count is ignored.
            cmd.ExecuteNonQuery()

        Catch ex1 As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex1.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Filters only by Ano and Mes, so the report covers every CaixaEntrada. The inner joins drop
    ''' any event with no IdePgto or InfoPgto row, or whose nrInscEstab has no TORROREXCaixaEntrada
    ''' entry.
    ''' </summary>
    Public Sub ImprimeRelatorio()

        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            cmd.Connection = DB

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "SELECT "
            SQL += " r.Ano,"
            SQL += " r.Mes,"
            SQL += " r.ID,"
            SQL += " r.nrInscEstab,"
            SQL += " c.Nome as NomeCaixaEntrada,"
            SQL += " r.cnpjBenef,"
            SQL += " r.nmBenef,"
            SQL += " ide.natRend,"
            SQL += " pag.dtFG,"
            ' isnull turns missing amounts into 0, so each numeric report column receives a value
            ' instead of DBNull.
            SQL += " isnull(pag.vlrBruto,0) as vlrBruto,"
            SQL += " isnull(pag.retencoes_vlrBaseIR,0) as retencoes_vlrBaseIR,"
            SQL += " isnull(pag.retencoes_vlrIR,0) as retencoes_vlrIR,"
            SQL += " isnull(pag.retencoes_vlrBaseAgreg,0) as retencoes_vlrBaseAgreg,"
            SQL += " isnull(pag.retencoes_vlrAgreg,0) as retencoes_vlrAgreg,"
            SQL += " isnull(pag.retencoes_vlrBaseCSLL,0) as retencoes_vlrBaseCSLL,"
            SQL += " isnull(pag.retencoes_vlrCSLL,0) as retencoes_vlrCSLL,"
            SQL += " isnull(pag.retencoes_vlrBaseCofins,0) as retencoes_vlrBaseCofins,"
            SQL += " isnull(pag.retencoes_vlrCofins,0) as retencoes_vlrCofins,"
            SQL += " isnull(pag.retencoes_vlrBasePP,0) as retencoes_vlrBasePP,"
            SQL += " isnull(pag.retencoes_vlrPP,0) as retencoes_vlrPP"
            SQL += " from R4020REINF r with (NOLOCK)"
            SQL += " INNER JOIN TORROREXCaixaEntrada c with (NOLOCK)"
            SQL += " on r.nrInscEstab = c.Identificacao"
            SQL += " INNER JOIN R4020REINFIdePgto ide"
            SQL += " on r.CaixaEntrada = ide.CaixaEntrada"
            SQL += " and r.Ano = ide.Ano"
            SQL += " and r.Mes = ide.Mes"
            SQL += " and r.ID = ide.ID"
            SQL += " INNER JOIN R4020REINFInfoPgto pag"
            SQL += " on ide.CaixaEntrada = pag.CaixaEntrada"
            SQL += " and ide.Ano = pag.Ano"
            SQL += " and ide.Mes = pag.Mes"
            SQL += " and ide.ID = pag.ID"
            SQL += " and ide.ID = pag.ID"
            SQL += " and ide.Sequencial = pag.Sequencial_idePgto"
            SQL += " where "
            ' Only year and month are filtered. The report therefore includes every CaixaEntrada
            ' in that competence.
            SQL += "     r.Ano = " & Funcoes.aspas(Ano)
            SQL += " and r.Mes = " & Funcoes.aspas(Mes)
            ' Sorting by cnpjBenef keeps each beneficiary's payment lines next to each other in
            ' the report.
            SQL += " order by r.cnpjBenef"
            cmd.CommandText = SQL

            RS = cmd.ExecuteReader
            Dim objDataTable As New Relatorio.REINFGeralR4020DataTable
            ' The Namespace is set before the table is added to the DataSet that is handed to the
            ' report.
            objDataTable.Namespace = "REINFGeralR4020"
            Dim objDataRow As Relatorio.REINFGeralR4020Row
            While RS.Read
                ' Each reader row becomes one typed report row, so an event with several payments
                ' appears once per payment.
                objDataRow = objDataTable.NewRow
                objDataRow.ID = RS("ID")
                objDataRow.nrInscEstab = RS("nrInscEstab")
                objDataRow.NomeCaixaEntrada = RS("NomeCaixaEntrada")
                objDataRow.cnpjBenef = RS("cnpjBenef")
                objDataRow.nmBenef = RS("nmBenef")
                objDataRow.natRend = RS("natRend")
                objDataRow.dtFG = RS("dtFG")
                objDataRow.vlrBruto = RS("vlrBruto")
                objDataRow.retencoes_vlrBaseIR = RS("retencoes_vlrBaseIR")
                objDataRow.retencoes_vlrIR = RS("retencoes_vlrIR")
                objDataRow.retencoes_vlrBaseAgreg = RS("retencoes_vlrBaseAgreg")
                objDataRow.retencoes_vlrAgreg = RS("retencoes_vlrAgreg")
                objDataRow.retencoes_vlrBaseCSLL = RS("retencoes_vlrBaseCSLL")
                objDataRow.retencoes_vlrCSLL = RS("retencoes_vlrCSLL")
                objDataRow.retencoes_vlrBaseCofins = RS("retencoes_vlrBaseCofins")
                objDataRow.retencoes_vlrCofins = RS("retencoes_vlrCofins")
                objDataRow.retencoes_vlrBasePP = RS("retencoes_vlrBasePP")
                objDataRow.retencoes_vlrPP = RS("retencoes_vlrPP")

                objDataTable.Rows.Add(objDataRow)
            End While

            Dim objDataSet As New DataSet
            objDataSet.Tables.Add(objDataTable)

            Dim rpt As New rptRelatorioGeralR4020
            rpt.SetDataSource(objDataSet)

            ' The formula text must be a quoted string literal, so single quotes in the name are
            ' doubled to keep the literal intact.
            rpt.DataDefinition.FormulaFields("CaixaEntrada").Text = "'" & MySettingsCentralizador & " - " & MySettingsNomeCentralizador.Replace("'", "''") & "'"
            rpt.DataDefinition.FormulaFields("Periodo").Text = "'" & Mes & "/" & Ano & "'"
            ' An empty result still opens the report, showing this notice instead of data lines.
            If objDataTable.Rows.Count = 0 Then
                rpt.DataDefinition.FormulaFields("SubMensagem").Text = "'Não Houve Informação para Impressão'"
            End If

            Dim objrptViewer As New rptViewer

            ' All data has already been copied into the DataSet, so the viewer does not need the
            ' connection that Finally closes.
            objrptViewer.rptDocument = rpt
            objrptViewer.Show()

        Catch ex1 As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex1.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    Public Function EventoExistenteParaEstaNotaServicoContratado() As String

        ' An empty string means no matching event exists. Otherwise the result is the trimmed ID
        ' of an existing event.
        EventoExistenteParaEstaNotaServicoContratado = ""

        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL += " ID "
            SQL += " from R4020REINF with (NOLOCK)"
            SQL += " where "
            SQL += "     Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(Me.CaixaEntrada, 1, 7))
            SQL += " and cnpjBenef = " & Funcoes.aspas(cnpjBenef)
            ' Matching also on OrigemRegistro and ReferenciaOrigemRegistro narrows the search to
            ' the event created from one specific source record.
            SQL += " and OrigemRegistro = " & Funcoes.aspas(OrigemRegistro)
            SQL += " and ReferenciaOrigemRegistro = " & Funcoes.aspas(ReferenciaOrigemRegistro)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' Only the first row is read. With no ORDER BY, the database does not define which ID
            ' comes back when several rows match.
            If RS.Read Then
                EventoExistenteParaEstaNotaServicoContratado = RS("ID").ToString.Trim
            End If
            RS.Close()

        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Function

End Class

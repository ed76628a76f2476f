' Checks one mailbox (CaixaEntrada) for one calendar month and writes the result into a grid row's
' Status, Ocorrencias and StatusComplemento cells. A single method runs a fixed sequence of SQL
' queries over one class-level OleDb connection, command and reader. The first query gets
' per-status totals and the latest timestamps. The next ones get manifestation event counts, key
' counts when SPK is "S", and validated versus total counts. Each reader must be closed before the
' next ExecuteReader on the shared command. The row starts as "ERRO", is set to "OK" once the
' summary text is built, and later checks may downgrade it to "Não OK".
Imports System.Data
Imports System
Imports System.Data.Oledb
Imports System.runtime.InteropServices.Marshal
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Text.RegularExpressions
Imports System.Security
Partial Public Class TSPEDMalote

    ''' <summary>
    ''' Copied into DB.ConnectionString at the start of every call, so it must be set before
    ''' ProcessarAnaliseNFEE runs and can be changed between calls.
    ''' </summary>
    Public ConnectionStringDB As String = ""
    ''' <summary>
    ''' Shared by every query in the method and by every call on the same instance; two overlapping
    ''' calls would overwrite each other's SQL text and reader.
    ''' </summary>
    Private DB As New OleDbConnection, cmd As New OleDbCommand, RS As OleDbDataReader, SQL As String = ""

    ''' <summary>
    ''' Ano and Mes pick the month. SPK = "S" adds the key-consultation checks. Manifestacao = "S"
    ''' adds the event counts and their checks. DataSel_Analise = "Entrada" changes the date filter
    ''' of the first query only. Results go into Registro's cells, not a return value.
    ''' </summary>
    Public Sub ProcessarAnaliseNFEE(ByRef Registro As DataGridViewRow, _
                                    ByVal CaixaEntrada As String, _
                                     ByVal Ano As String, _
                                       ByVal Mes As String, _
                                       ByVal SPK As String, _
                                       ByVal DataInicioEnvioXML As String, _
                                       ByVal Manifestacao As String, _
                                       ByVal DataSel_Analise As String)

        ' Preset so that an exception thrown before the status is reassigned leaves the row marked
        ' as failed.
        Registro.Cells("Status").Value = "ERRO"

        Dim PrimeiroDiaPeriodo As String, UltimoDiaPeriodo As Object
        Dim Confirmacao, Ciencia, Desconhecimento, NaoRealizada As String
        Dim Ausente, HorarioConsulta As String
        Dim UltimaDataHoraConsulta, UltimaDataHoraConsultaEventoRobo As String
        Dim ConfirmacaoInf, CienciaInf, DesconhecimentoInf, NaoRealizadaInf As String

        Dim UltimaDataHoraGravacao, UltimaDataHoraConsultaNFe As String

        PrimeiroDiaPeriodo = "01/" & Mes & "/" & Ano
        ' The last day is derived as first day plus one month minus one day. For Mes "02" in a
        ' leap year: 01/02 + 1 month = 01/03, minus 1 day = 29/02. CDate reads the day-first text
        ' according to the current culture.
        UltimoDiaPeriodo = Format((CDate(PrimeiroDiaPeriodo).AddMonths(1).AddDays(-1)), "dd/MM/yyyy")

        UltimaDataHoraGravacao = ""
        UltimaDataHoraConsultaNFe = ""
        UltimaDataHoraConsultaEventoRobo = ""
        Confirmacao = ""
        ConfirmacaoInf = ""
        Ciencia = ""
        CienciaInf = ""
        Desconhecimento = ""
        DesconhecimentoInf = ""
        NaoRealizada = ""
        NaoRealizadaInf = ""
        Ausente = ""
        HorarioConsulta = ""
        Dim StrDocumentos As String = ""
        UltimaDataHoraConsulta = ""
        Dim strQtdeNFEE As String
        Dim strQtdeNotasFiscais As String

        ' Reassigned on every call, before the Open below.
        DB.ConnectionString = ConnectionStringDB
        cmd.Connection = DB

        Try

            ' Opens only when closed; the Finally block closes it again whatever the outcome.
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' ************* NFE ***************************************************


            SQL = "select e.Status, Qtde = count(*), ValorTotal = sum(e.ValorTotal),"
            ' First query: joins RFDNFE to TORROREXNota1 on mailbox, emitter, access key, number
            ' and series, then groups by e.Status. It returns count, value total and the latest
            ' recording, validation and event-robot times per status.
            SQL &= " UltimaDataHoraGravacao = max(DataHoraGravacao),"
            SQL &= " UltimaDataHoraConsultaNFe = max(DataHoraConsultaNFe),"
            SQL &= " UltimaDataHoraConsultaEventoRobo = max(DataHoraConsultaEventoRobo)"
            SQL &= " from RFDNFE e with (nolock), TORROREXNota1 n with (nolock)"
            SQL &= " where e.CaixaEntrada = n.CaixaEntrada"
            SQL &= " and e.CNPJCPFEmitente = n.CNPJCPFEmitente"
            ' Both sides are mapped to '' so that a pair of rows without an access key still
            ' matches.
            SQL &= " and isnull(e.ChaveAcessoNfe, '') = isnull(n.ChaveAcessoNfe, '')"
            SQL &= " and e.Numero = n.Numero"
            SQL &= " and e.Serie = n.Serie "
            SQL += " and e.CaixaEntrada = " & aspas(CaixaEntrada)
            SQL &= " and n.TipoEntrada = 'X'"


            ' With "Entrada", the entry date is used, falling back to the emission date. Only
            ' status '4' counts, and a note must be validated ('V', with a missing status read as
            ' 'N') or issued by the mailbox itself. Any other value filters on n.DataEmissao alone
            ' and keeps every status.
            If DataSel_Analise = "Entrada" Then
                SQL += " and isnull(n.DataEntradaSaida, e.DataEmissao) >= " & aspas(Format(CDate(PrimeiroDiaPeriodo), "yyyy/MM/dd"))
                SQL += " and isnull(n.DataEntradaSaida, e.DataEmissao) <= " & aspas(Format(CDate(UltimoDiaPeriodo), "yyyy/MM/dd"))
                SQL &= " and e.Status = '4' "
                SQL += " and (isnull(e.StatusConsultaNFe, 'N') = 'V' or e.CNPJCPFEmitente = " & aspas(CaixaEntrada) & ")"
            Else
                SQL += " and n.DataEmissao >= " & aspas(Format(CDate(PrimeiroDiaPeriodo), "yyyy/MM/dd"))
                SQL += " and n.DataEmissao <= " & aspas(Format(CDate(UltimoDiaPeriodo), "yyyy/MM/dd"))
            End If
            SQL &= " group by e.Status"

            SQL &= " order by e.Status"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()
            strQtdeNFEE = ""
            ' One row per status group. strQtdeNFEE is overwritten on each row, so it ends up
            ' holding the count of the last status in order.
            While RS.Read()
                strQtdeNFEE = RS("Qtde").ToString.Trim

                ' Adds one summary line per status. An empty StrDocumentos after the loop means
                ' the query returned no rows.
                StrDocumentos &= "Status [" & RS("Status").ToString.Trim & "] -> Qtde: " & RS("Qtde").ToString.Trim & "  - Total R$: " & Format(MyVal(RS("ValorTotal").ToString.Trim), "#0.00") & vbNewLine
                ' Keeps a running maximum across status groups. Values are stored as "yyyy/MM/dd
                ' HH:mm:ss" text, so the string "<" comparison follows chronological order. For
                ' example, "2/…" style day-first text would not sort this way, which is why the
                ' year comes first.
                If UltimaDataHoraGravacao.Trim.Length = 0 Then
                    If RS("UltimaDataHoraGravacao").ToString.Trim.Length <> 0 Then UltimaDataHoraGravacao = Format((RS("UltimaDataHoraGravacao")), "yyyy/MM/dd HH:mm:ss")
                Else
                    If RS("UltimaDataHoraGravacao").ToString.Trim.Length <> 0 Then
                        If Format(CDate(UltimaDataHoraGravacao), "yyyy/MM/dd HH:mm:ss") < Format((RS("UltimaDataHoraGravacao")), "yyyy/MM/dd HH:mm:ss") Then UltimaDataHoraGravacao = Format((RS("UltimaDataHoraGravacao")), "yyyy/MM/dd HH:mm:ss")
                    End If
                End If
                ' Same running-maximum pattern as the recording time, applied to the validation
                ' time.
                If UltimaDataHoraConsultaNFe.Trim.Length = 0 Then
                    If RS("UltimaDataHoraConsultaNFe").ToString.Trim.Length <> 0 Then UltimaDataHoraConsultaNFe = Format((RS("UltimaDataHoraConsultaNFe")), "yyyy/MM/dd HH:mm:ss")
                Else
                    If RS("UltimaDataHoraConsultaNFe").ToString.Trim.Length <> 0 Then
                        If Format(CDate(UltimaDataHoraConsultaNFe), "yyyy/MM/dd HH:mm:ss") < Format((RS("UltimaDataHoraConsultaNFe")), "yyyy/MM/dd HH:mm:ss") Then
                            UltimaDataHoraConsultaNFe = Format((RS("UltimaDataHoraConsultaNFe")), "yyyy/MM/dd HH:mm:ss")
                        End If
                    End If
                End If
                ' Same running-maximum pattern, applied to the event-robot time.
                If UltimaDataHoraConsultaEventoRobo.Trim.Length = 0 Then
                    If RS("UltimaDataHoraConsultaEventoRobo").ToString.Trim.Length <> 0 Then UltimaDataHoraConsultaEventoRobo = Format((RS("UltimaDataHoraConsultaEventoRobo")), "yyyy/MM/dd HH:mm:ss")
                Else
                    If RS("UltimaDataHoraConsultaEventoRobo").ToString.Trim.Length <> 0 Then
                        If Format(CDate(UltimaDataHoraConsultaEventoRobo), "yyyy/MM/dd HH:mm:ss") < Format(RS("UltimaDataHoraConsultaEventoRobo"), "yyyy/MM/dd HH:mm:ss") Then
                            UltimaDataHoraConsultaEventoRobo = Format((RS("UltimaDataHoraConsultaEventoRobo")), "yyyy/MM/dd HH:mm:ss")
                        End If
                    End If
                End If
            End While
            ' Must close before the shared command opens another reader on this connection.
            RS.Close()

            ' Second query: each tpEvento code is summed into the column named beside it. Ausente
            ' counts joined rows that found no event row (LEFT JOIN gives null) and are status '4'
            ' and not issued by the mailbox. A note with several events is counted once per event
            ' row.
            SQL = " select	Confirmacao			= sum(case	when v.tpEvento = '210200' then 1 else 0 end),"
            SQL &= " 		ConfirmacaoInf		= sum(case	when v.tpEvento = '999200' then 1 else 0 end),"
            SQL &= " 		Ciencia				= sum(case	when v.tpEvento = '210210' then 1 else 0 end),"
            SQL &= " 		CienciaInf			= sum(case	when v.tpEvento = '999210' then 1 else 0 end),"
            SQL &= " 		Desconhecimento		= sum(case	when v.tpEvento = '210220' then 1 else 0 end),"
            SQL &= " 		DesconhecimentoInf	= sum(case	when v.tpEvento = '999220' then 1 else 0 end),"
            SQL &= " 		NaoRealizada		= sum(case	when v.tpEvento = '210240' then 1 else 0 end),"
            SQL &= " 		NaoRealizadaInf		= sum(case	when v.tpEvento = '999240' then 1 else 0 end),"
            SQL += " 		Ausente				= sum(case	when v.tpEvento is null and e.Status = '4' and e.CNPJCPFEmitente <> " & aspas(CaixaEntrada) & "then 1 else 0 end),"
            SQL &= "        HorarioConsulta = GETDATE()"
            SQL &= " from	TORROREXNota1 n with (nolock) "
            ' This join matches on ChaveAcessoNFE and NumeroNFE with plain equality, unlike the
            ' first query, so rows without an access key do not take part here.
            SQL &= " INNER JOIN  RFDNFE e with (nolock)"
            SQL &= " 	ON (	e.CaixaEntrada = n.CaixaEntrada"
            SQL &= " 		and e.CNPJCPFEmitente = n.CNPJCPFEmitente"
            SQL &= " 		and e.ChaveAcessoNFE = n.ChaveAcessoNFE"
            SQL &= " 		and e.NumeroNFE = n.NumeroNFE )"
            SQL &= " LEFT JOIN	RFDNFEEVE v"
            SQL &= " 	ON (	v.CaixaEntrada		= e.CaixaEntrada"
            SQL &= " 		and	v.ChaveAcessoNFE	= e.ChaveAcessoNFE )"
            SQL += " where	e.CaixaEntrada = " & aspas(CaixaEntrada)
            SQL &= " and n.TipoEntrada = 'X'"

            ' Falls back to n.DataEmissao and ignores DataSel_Analise, so this count's period can
            ' differ from the first query's.
            SQL += " and isnull(n.DataEntradaSaida, n.DataEmissao) >= " & aspas(Format(CDate(PrimeiroDiaPeriodo), "yyyy/MM/dd"))
            SQL += " and isnull(n.DataEntradaSaida, n.DataEmissao) <= " & aspas(Format(CDate(UltimoDiaPeriodo), "yyyy/MM/dd"))

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()
            ' An aggregate without GROUP BY returns one row even when nothing matches. The sums
            ' are then NULL, and their ToString gives "", while HorarioConsulta still holds the
            ' server time.
            If RS.Read() Then
                Confirmacao = RS("Confirmacao").ToString.Trim
                ConfirmacaoInf = RS("ConfirmacaoInf").ToString.Trim
                Ciencia = RS("Ciencia").ToString.Trim
                CienciaInf = RS("CienciaInf").ToString.Trim
                Desconhecimento = RS("Desconhecimento").ToString.Trim
                DesconhecimentoInf = RS("DesconhecimentoInf").ToString.Trim
                NaoRealizada = RS("NaoRealizada").ToString.Trim
                NaoRealizadaInf = RS("NaoRealizadaInf").ToString.Trim
                Ausente = RS("Ausente").ToString.Trim
                HorarioConsulta = Format(RS("HorarioConsulta"), "dd/MM/yyyy HH:mm:ss")
            End If
            RS.Close()


            ' Left empty when SPK is not "S"; Val turns "" into 0 in the later checks.
            Dim Qtde_Notas_Fiscais As String = ""
            Dim HorarioChaves As String = ""
            Dim UltimaDataHoraConsultaChaves As String = ""


            If SPK = "S" Then

                ' Latest consultation log time for the mailbox, with no period filter.
                SQL = "select UltimaDataHoraConsulta = max(l.DataHoraConsulta)"
                SQL &= " from RFDNFEConsultaDestLOG l with (NOLOCK)"
                SQL += " WHERE  l.CaixaEntrada = " & aspas(CaixaEntrada)
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader()
                If RS.Read() Then
                    If RS("UltimaDataHoraConsulta").ToString.Trim.Length <> 0 Then UltimaDataHoraConsultaChaves = Format((RS("UltimaDataHoraConsulta")), "dd/MM/yyyy HH:mm:ss")
                End If
                RS.Close()


                ' Counts keys consulted for the mailbox in the period that have no recording time
                ' in RFDNFE. DataHoraGravacao is null both when no RFDNFE row joins and when the
                ' joined row has no recording time.
                SQL = "select Qtde = count(*), Horario = GETDATE() "
                SQL &= " from RFDNFEConsultaDest d with (NOLOCK)"
                SQL &= " LEFT JOIN RFDNFE e with (NOLOCK)"
                SQL &= " ON (	e.CaixaEntrada	 = d.CaixaEntrada"
                SQL &= " and	e.ChaveAcessoNFE = d.ChaveAcessoNFE )"
                SQL += " WHERE  d.CaixaEntrada = " & aspas(CaixaEntrada)
                SQL += " and    d.DataEmissao >= " & aspas(Format(CDate(PrimeiroDiaPeriodo), "yyyy/MM/dd"))
                SQL += " and    d.DataEmissao <= " & aspas(Format(CDate(UltimoDiaPeriodo), "yyyy/MM/dd"))
                SQL &= " AND    e.DataHoraGravacao is null"
                ' Together with the period start above, the effective lower bound is the later of
                ' the month's first day and DataInicioEnvioXML.
                SQL += " and    d.DataEmissao >= " & aspas(Format(CDate(DataInicioEnvioXML), "yyyy/MM/dd"))
                'Data Primeira Subida Mais Antiga

                SQL &= "  and ISNULL(MotivoRejeicaoCiencia,'') = ''"
                'O ultimo campo foi inserido para que as notas que não possuem o XML e a Manifestação do
                'destinatária registrado por um outro RDM(Nota em Duplicidade - Cancelada), não sejam
                'contabilizadas como erro para o RDM que a cancelou(Nota datilografada manualmente)

                cmd.CommandText = SQL
                RS = cmd.ExecuteReader()
                If RS.Read() Then
                    Qtde_Notas_Fiscais = RS("Qtde").ToString.Trim
                    HorarioChaves = Format(RS("Horario"), "dd/MM/yyyy HH:mm:ss")
                End If
                RS.Close()

            End If


            Dim ManifestacaoOK As Boolean = False
            Dim StrPrincipal As String

            ' No status groups were found. The flag named ManifestacaoOK marks this empty case: it
            ' hides the manifestation details and sets the row to "Não OK" further down.
            If StrDocumentos.Trim.Length = 0 Then
                StrDocumentos = "<zero documentos>" & vbNewLine
                ManifestacaoOK = True
            End If

            StrPrincipal = "Documentos  Localizados: " & vbNewLine & StrDocumentos

            If UltimaDataHoraGravacao.Trim.Length <> 0 Then
                ' Turns the stored year-first text back into day-first text for display.
                StrPrincipal &= "Última Subida de XML: " & Format(CDate(UltimaDataHoraGravacao), "dd/MM/yyyy HH:mm:ss") & vbNewLine
            Else
                StrPrincipal &= "Última Subida de XML: <indefinido>" & vbNewLine
            End If

            If UltimaDataHoraConsultaNFe.Trim.Length <> 0 Then
                StrPrincipal &= "Última Validação: " & Format(CDate(UltimaDataHoraConsultaNFe), "dd/MM/yyyy HH:mm:ss") & vbNewLine
            Else
                StrPrincipal &= "Última Validação: <indefinido>" & vbNewLine
            End If

            If UltimaDataHoraConsultaEventoRobo.Trim.Length <> 0 Then
                ' No trailing newline here; each later section starts with vbNewLine instead.
                StrPrincipal &= "Última Consulta Eventos: " & Format(CDate(UltimaDataHoraConsultaEventoRobo), "dd/MM/yyyy HH:mm:ss")
            Else
                StrPrincipal &= "Última Consulta Eventos: <indefinido>"
            End If

            ' Event details appear only when manifestation is requested and documents were found.
            If Manifestacao = "S" Then
                If ManifestacaoOK = False Then
                    StrPrincipal &= vbNewLine
                    ' HorarioConsulta was stored day-first, so this CDate depends on a day-first
                    ' culture just as the period dates do.
                    StrPrincipal &= "Qtdes de XMLs com Manifestação Destinatário em: " & Format(CDate(HorarioConsulta), "dd/MM/yyyy HH:mm:ss") & vbNewLine
                    StrPrincipal &= "Confirmacao Real: " & Confirmacao & vbNewLine
                    StrPrincipal &= "Confirmacao Inf.: " & ConfirmacaoInf & vbNewLine
                    StrPrincipal &= "Ciencia Real: " & Ciencia & vbNewLine
                    StrPrincipal &= "Ciencia Inf.: " & CienciaInf & vbNewLine
                    StrPrincipal &= "Desconhecimento Real: " & Desconhecimento & vbNewLine
                    StrPrincipal &= "Desconhecimento Inf.: " & DesconhecimentoInf & vbNewLine
                    StrPrincipal &= "NaoRealizada Real: " & NaoRealizada & vbNewLine
                    StrPrincipal &= "NaoRealizada Inf.: " & NaoRealizadaInf & vbNewLine
                    StrPrincipal &= "XML sem Nenhuma Manifestacao: " & Ausente
                End If
            End If

            ' The key section is added whenever SPK is "S", even when the key count query returned
            ' no row (count and time then print empty).
            If SPK = "S" Then
                If UltimaDataHoraConsultaChaves.Trim.Length <> 0 Then
                    StrPrincipal &= vbNewLine
                    StrPrincipal &= "Última Consulta Chaves: " & Format(CDate(UltimaDataHoraConsultaChaves), "dd/MM/yyyy HH:mm:ss")
                Else
                    StrPrincipal &= vbNewLine
                    StrPrincipal &= "Última Consulta Chaves: <indefinido>"
                End If
                StrPrincipal &= vbNewLine
                StrPrincipal &= "Qtde de Chaves sem XML (SPK): " & Qtde_Notas_Fiscais & " em " & HorarioChaves
            End If

            ' Optimistic default; the checks below may override it in this order: zero documents,
            ' manifestation/keys, then validation counts.
            Registro.Cells("Status").Value = "OK"
            Registro.Cells("Ocorrencias").Value = ""

            If ManifestacaoOK = True Then
                Registro.Cells("Status").Value = "Não OK"
                Registro.Cells("Ocorrencias").Value = "Zero documentos localizados."
            End If

            If Manifestacao = "S" Then
                ' In VB And binds tighter than Or, so this reads as (SPK = "S" And keys <> 0) Or
                ' Ausente <> 0. For example, with SPK "N" and Ausente "3", the branch is still
                ' taken.
                If SPK = "S" And Val(Qtde_Notas_Fiscais) <> 0 Or Val(Ausente) <> 0 Then
                    Registro.Cells("Status").Value = "Não OK"
                    ' Parsed as (Val(...) = 0) = False, meaning a nonzero key count.
                    If Val(Qtde_Notas_Fiscais) = 0 = False Then
                        ' Uses the same filters as the key count query but returns each key and
                        ' NSU, to list them in Ocorrencias.
                        SQL = " select d.ChaveAcessoNFE, d.NSU"
                        SQL &= " from RFDNFEConsultaDest d with (NOLOCK) "
                        SQL &= "LEFT JOIN RFDNFE e with (NOLOCK) ON (	e.CaixaEntrada	 = d.CaixaEntrada and	e.ChaveAcessoNFE = d.ChaveAcessoNFE ) "
                        SQL += "WHERE  d.CaixaEntrada = " & aspas(CaixaEntrada)
                        SQL += "and    d.DataEmissao >= " & aspas(Format(CDate(PrimeiroDiaPeriodo), "yyyy/MM/dd"))
                        SQL += "and    d.DataEmissao <= " & aspas(Format(CDate(UltimoDiaPeriodo), "yyyy/MM/dd"))
                        SQL &= "AND    e.DataHoraGravacao is null "
                        SQL += "and    d.DataEmissao >= " & aspas(Format(CDate(DataInicioEnvioXML), "yyyy/MM/dd")) 'Data Primeira Subida Mais Antiga
                        SQL &= "and ISNULL(MotivoRejeicaoCiencia,'') = ''"
                        cmd.CommandText = SQL
                        RS = cmd.ExecuteReader()
                        Dim I As Integer
                        Dim strListaNSU As String = "[ "
                        Dim strListaNaoValidadas As String = "[ "
                        If RS.Read() Then
                            ' Reads at most as many rows as the earlier count and stops early if
                            ' fewer come back. The count is nonzero here, so CDbl does not receive
                            ' "".
                            For I = 0 To (CDbl(Qtde_Notas_Fiscais) - 1)
                                strListaNSU &= RS("NSU").ToString & " ,"
                                strListaNaoValidadas &= RS("ChaveAcessoNFE").ToString & " ,"
                                If Not RS.Read() Then Exit For
                            Next
                        End If
                        ' Drops the trailing comma. For keys A and B: "[ A ,B ," becomes "[ A ,B "
                        ' and then "[ A ,B ]". With no rows the list becomes "[]".
                        strListaNSU = Mid(strListaNSU, 1, strListaNSU.Length - 1)
                        strListaNaoValidadas = Mid(strListaNaoValidadas, 1, strListaNaoValidadas.Length - 1)
                        strListaNSU &= "]"
                        strListaNaoValidadas &= "]"
                        Registro.Cells("Ocorrencias").Value = "Foram Encontradas " & Qtde_Notas_Fiscais & " Notas Fiscais sem Manifestação do Destinatário nas NSU's " & strListaNSU & vbNewLine & "Chaves de acesso das notas fiscais: " & strListaNaoValidadas
                    End If
                    ' Also parsed as a nonzero test. It appends to any key listing already
                    ' written, or sets the text when Ocorrencias is still "" from the default
                    ' above.
                    If Val(Ausente) = 0 = False Then
                        If Registro.Cells("Ocorrencias").Value.ToString.Trim.Length = 0 Then
                            Registro.Cells("Ocorrencias").Value = "XML sem Nenhuma Manifestação"
                        Else
                            Registro.Cells("Ocorrencias").Value = Registro.Cells("Ocorrencias").Value.ToString.Trim & " / XML sem Nenhuma Manifestação"
                        End If
                    End If
                End If
            End If

            ' Closes the reader left open by the key listing branch, which has no Close of its
            ' own.
            RS.Close()


            ' Third query: counts status '4' notes that are validated ('V'), excluding rows marked
            ' NAO_GERA_SPED and notes issued by the mailbox.
            SQL = "select Qtde = count(*)"
            SQL &= " from RFDNFE e with (nolock), TORROREXNota1 n with (nolock)"
            SQL &= " where e.CaixaEntrada = n.CaixaEntrada"
            SQL &= " and e.CNPJCPFEmitente = n.CNPJCPFEmitente"
            SQL &= " and isnull(e.ChaveAcessoNfe, '') = isnull(n.ChaveAcessoNfe, '')"
            SQL &= " and e.Numero = n.Numero"
            SQL &= " and e.Serie = n.Serie "
            SQL += " and e.CaixaEntrada = " & aspas(CaixaEntrada)
            SQL &= " and n.TipoEntrada = 'X'"


            ' Only the first row is read. The Status '4' filter leaves a single group.
            If DataSel_Analise = "Entrada" Then
                ' Both branches add identical filters, so DataSel_Analise does not change this
                ' count.
                SQL += " and isnull(n.DataEntradaSaida, e.DataEmissao) >= " & aspas(Format(CDate(PrimeiroDiaPeriodo), "yyyy/MM/dd"))
                SQL += " and isnull(n.DataEntradaSaida, e.DataEmissao) <= " & aspas(Format(CDate(UltimoDiaPeriodo), "yyyy/MM/dd"))
                SQL &= " and e.Status = '4' "
                SQL &= " and (isnull(e.StatusConsultaNFe, 'N') = 'V')"
            Else
                SQL += " and isnull(n.DataEntradaSaida, e.DataEmissao) >= " & aspas(Format(CDate(PrimeiroDiaPeriodo), "yyyy/MM/dd"))
                SQL += " and isnull(n.DataEntradaSaida, e.DataEmissao) <= " & aspas(Format(CDate(UltimoDiaPeriodo), "yyyy/MM/dd"))
                SQL &= " and e.Status = '4' "
                SQL &= " and (isnull(e.StatusConsultaNFe, 'N') = 'V')"
            End If
            ' A null UsuarioImpSPED is read as '' and therefore kept.
            SQL &= " and IsNull(n.UsuarioImpSPED,'') <> 'NAO_GERA_SPED'"
            SQL += " and e.CNPJCPFEmitente <> " & aspas(CaixaEntrada)
            SQL &= " group by e.Status"

            SQL &= " order by e.Status"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()
            strQtdeNotasFiscais = ""
            If RS.Read() Then
                strQtdeNotasFiscais = RS("Qtde").ToString.Trim
            End If
            RS.Close()


            ' Fourth query: the same filters without the validation condition, giving the total of
            ' status '4' notes. Despite its name, Qtde_Notas_Validadas holds this total, while
            ' strQtdeNotasFiscais holds the validated count.
            SQL = "select e.Status, Qtde = count(*), ValorTotal = sum(e.ValorTotal),"
            SQL &= " UltimaDataHoraGravacao = max(DataHoraGravacao),"
            SQL &= " UltimaDataHoraConsultaNFe = max(DataHoraConsultaNFe),"
            SQL &= " UltimaDataHoraConsultaEventoRobo = max(DataHoraConsultaEventoRobo)"
            SQL &= " from RFDNFE e with (nolock), TORROREXNota1 n with (nolock)"
            SQL &= " where e.CaixaEntrada = n.CaixaEntrada"
            SQL &= " and e.CNPJCPFEmitente = n.CNPJCPFEmitente"
            SQL &= " and isnull(e.ChaveAcessoNfe, '') = isnull(n.ChaveAcessoNfe, '')"
            SQL &= " and e.Numero = n.Numero"
            SQL &= " and e.Serie = n.Serie "
            SQL += " and e.CaixaEntrada = " & aspas(CaixaEntrada)
            SQL &= " and n.TipoEntrada = 'X'"

            SQL += " and isnull(n.DataEntradaSaida, e.DataEmissao) >= " & aspas(Format(CDate(PrimeiroDiaPeriodo), "yyyy/MM/dd"))
            SQL += " and isnull(n.DataEntradaSaida, e.DataEmissao) <= " & aspas(Format(CDate(UltimoDiaPeriodo), "yyyy/MM/dd"))
            SQL &= " and e.Status = '4' "
            SQL &= " and IsNull(n.UsuarioImpSPED,'') <> 'NAO_GERA_SPED'"
            SQL += " and e.CNPJCPFEmitente <>" & aspas(CaixaEntrada)

            SQL &= " group by e.Status"

            SQL &= " order by e.Status"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()
            Dim Qtde_Notas_Validadas As String = ""
            ' When no row comes back, the count line is not added and Qtde_Notas_Validadas stays
            ' "".
            If RS.Read() Then
                Qtde_Notas_Validadas = RS("Qtde").ToString.Trim
                StrPrincipal &= vbNewLine
                StrPrincipal &= "Qtde de Notas: " & Qtde_Notas_Validadas
                StrPrincipal &= " - Qtde de Notas Validadas: " & strQtdeNotasFiscais
                ' Example: a total of 10 and 7 validated prints "Não Validadas: 3".
                StrPrincipal &= " - Qtde de Notas Não Validadas: " & (Val(Qtde_Notas_Validadas) - Val(strQtdeNotasFiscais))
            End If
            RS.Close()

            ' Compares the two counts as text; both "" counts as equal. A mismatch replaces any
            ' earlier Ocorrencias text instead of appending to it.
            If Not (strQtdeNotasFiscais = Qtde_Notas_Validadas) Then
                Registro.Cells("Status").Value = "Não OK"
                Registro.Cells("Ocorrencias").Value = "Qtde de Notas Não Validadas: " & (Val(Qtde_Notas_Validadas) - Val(strQtdeNotasFiscais))
            End If

            ' Written last, so an exception anywhere above leaves this cell with its earlier
            ' content.
            Registro.Cells("StatusComplemento").Value = StrPrincipal

        Catch xe As OleDbException
            ' Only the message text of the database error is carried into the new exception.
            Throw New Exception("Aviso do Banco de Dados: " & xe.Message)
        Catch ex As Exception
            ' Also catches CDate failures, such as period or start dates the current culture
            ' cannot parse.
            Throw New Exception("Erro: " & ex.Message)
        Finally
            ' Runs on success and on failure, so the connection is never left open after the call.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub


End Class

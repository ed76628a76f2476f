' Loads electronic-invoice records for one inbox, or for every inbox, into a grid or a
' caller-supplied DataTable. PopulaGridNotas builds a single SQL string in the shared SQL field
' and runs it through the shared cmd against the shared DB connection. The Status argument selects
' the query shape: the consultation log, all notes, notes eligible for download, notes already
' downloaded, or notes with one manifestation status code. Optional filters for NSU, access key,
' note number, XML presence and external manifestation are then appended. The connection is opened
' on entry if closed and closed in Finally, and errors are rethrown with a message prefix.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb

Partial Public Class NFEManifestDestFuturo

    ''' <summary>
    ''' Exactly one output is used: if DataGridView1 is not Nothing it is bound to the result,
    ''' otherwise the rows are copied into TabelaChaves. Date strings must be valid for CDate
    ''' whenever a branch that uses them runs, and any CDate failure surfaces as a "Mensagem do
    ''' Processamento" exception.
    ''' </summary>
    Public Sub PopulaGridNotas(ByRef DataGridView1 As DataGridView, _
                               ByVal Status As String, _
                               ByVal ManifestacaoExterna As Boolean, _
                               ByVal FiltroXMLGFE As String, _
                               ByVal DataInicio As String, _
                               ByVal DataFinal As String, _
                               ByVal IgnorarDatas As Boolean, _
                               ByRef TabelaChaves As DataTable, _
                               ByVal FiltroNSU As String, _
                               ByVal FiltroChave As String, _
                               ByVal FiltroChaveTodas As String, _
                               ByVal FiltroNFE As String, _
                               ByVal DataInicioEnvioXML As String, _
                               ByVal TodasCaixas As Boolean)

        Dim Adaptador As System.Data.OleDb.OleDbDataAdapter
        Dim DataSetNotas As System.Data.DataSet

        Try

            ' DataSource is cleared before Rows.Clear because a DataGridView refuses to clear rows
            ' while it is data-bound, and the columns are dropped so that the next binding
            ' regenerates them for whichever query shape runs.
            If DataGridView1 IsNot Nothing Then
                DataGridView1.DataSource = Nothing
                DataGridView1.Rows.Clear()
                DataGridView1.Columns.Clear()
            End If

            ' The DB connection, cmd and SQL are state shared outside this method, so the open
            ' state is checked rather than assumed.
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The log view reads RFDNFEConsultaDestLOG instead of the note table, and every other
            ' filter argument is ignored on this path.
            If Status = "<log da consulta>" Then

                SQL = "select ultNSUEnv,"
                SQL += "DataHoraConsulta,"
                SQL += "AmbienteSubmetido = case when AmbienteSubmetido = '1' then '1-Produção' else '2-Homolog.' end,"
                SQL += "QtdeRet,"
                SQL += "VersaoAplicProcessamento,"
                SQL += "versao,"
                SQL += "CodigoResposta,"
                SQL += "MensagemResposta,"
                SQL += "DataHoraResposta,"
                SQL += "UltNSURec,"
                SQL += "maxNSU,"
                SQL += "UsuarioProcessamento"
                SQL += " from RFDNFEConsultaDestLOG with (nolock)"
                SQL += " where CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
                SQL += " and DataHoraConsulta >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                ' The upper bound appends 23:59:59 to the formatted end date so that records from
                ' anywhere in the final day are included, not only those stamped at midnight.
                SQL += " and DataHoraConsulta <= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
                SQL += " order by DataHoraConsulta"

            Else
                SQL = "select "

                ' Selecting across inboxes, whether by TodasCaixas or by a key search over all
                ' inboxes, adds the CaixaEntrada column so rows from different inboxes can be told
                ' apart.
                If FiltroChaveTodas.Trim.Length <> 0 Or TodasCaixas Then
                    SQL += "d.CaixaEntrada,"
                End If

                SQL += "d.CNPJCPFEmitente,"
                SQL += "d.RazaoSocialEmitente,"
                ' SQL substring is 1-based, so this takes the nine characters at positions 26 to
                ' 34 of the access key and converts them to int. The FiltroNFE clause below uses
                ' the same expression.
                SQL += "NumeroNFE = convert(int, substring(d.ChaveAcessoNFE,26,9)),"
                ' Tipo comes from TORROREXNota1 flags: 'E' when TipoEntrada is 'X', otherwise 'S'
                ' when TipoSaida is 'X', and '?' when neither flag is set or no matching row
                ' joined.
                SQL += "Tipo = case "
                SQL += " when isnull(n.TipoEntrada,'') = 'X' then 'E'"
                SQL += " when isnull(n.TipoSaida,'') = 'X' then 'S'"
                SQL += " else '?'"
                SQL += " end,"
                SQL += "d.ChaveAcessoNFE,"
                SQL += "d.NSU,"
                SQL += "d.DataHoraConsulta,"

                ' Status has no ELSE branch, so a code outside 1 to 8 yields NULL. StatusAnt below
                ' adds ELSE '' and therefore shows a code outside that range as just the code.
                SQL += "Status = d.status + case"
                SQL += " when d.status = '1' then '-Não Manifestado'"
                SQL += " when d.status = '2' then '-Ciência da Operação'"
                SQL += " when d.status = '3' then '-Desconhecimento da Operação'"
                SQL += " when d.status = '4' then '-Operação Não Realizada'"
                SQL += " when d.status = '5' then '-Conf. Operação/Validação'"
                SQL += " when d.status = '6' then '-Ciência Rejeitada'"
                SQL += " when d.status = '7' then '-Destinatario Divergente'"
                SQL += " when d.status = '8' then '-Ciência Duplicada'"
                SQL += " end,"

                SQL += "StatusAnt = d.StatusAnt + case"
                SQL += " when d.StatusAnt = '1' then '-Não Manifestado'"
                SQL += " when d.StatusAnt = '2' then '-Ciência da Operação'"
                SQL += " when d.StatusAnt = '3' then '-Desconhecimento da Operação'"
                SQL += " when d.StatusAnt = '4' then '-Operação Não Realizada'"
                SQL += " when d.StatusAnt = '5' then '-Conf. Operação/Validação'"
                SQL += " when d.StatusAnt = '6' then '-Ciência Rejeitada'"
                SQL += " when d.StatusAnt = '7' then '-Destinatario Divergente'"
                SQL += " when d.statusAnt = '8' then '-Ciência Duplicada'"
                SQL += " else ''"
                SQL += " end,"

                SQL += "d.IEEmitente,"
                SQL += "d.DataEmissao,"
                ' Any tpNF value other than '0', including NULL, is shown as '1-Saida'.
                SQL += "tpNF = case when d.tpNF = '0' then '0-Entrada' else '1-Saida' end,"
                SQL += "d.ValorTotal,"

                ' StatusXMLGDFE is empty when no RFDNFE row matched, which is also what the
                ' COM/SEM filter on e.DataHoraGravacao relies on.
                SQL += "StatusXMLGDFE = isnull(e.Status,'') + case"
                SQL += " when isnull(e.Status,'') = '4' then '-Processadas pela SEFAZ'"
                SQL += " when isnull(e.Status,'') = '7' then '-Canceladas'"
                SQL += " when isnull(e.Status,'') = 'X' then '-Impedidas para o SPED'"
                SQL += " when isnull(e.Status,'') = 'C' then '-Canceladas ainda sem XML'"
                SQL += " when isnull(e.Status,'') = 'E' then '-Canceladas via Evento'"
                SQL += " else ''"
                SQL += " end,"

                SQL += "DataHoraGravacaoXMLGDFE = e.DataHoraGravacao,"
                SQL += "d.digVal,"
                SQL += "d.dhRecbto,"
                SQL += "ConfirmacaoNSU = isnull(ConfirmacaoNSU,0),"
                SQL += "d.ProtocoloSefazConfirmacao,"
                SQL += "DataHoraConfirmacao,"
                SQL += "UsuarioConfirmacao,"
                SQL += "IdentificaoUsuarioConfirmacao=u.nome,"
                SQL += "DesconhecimentoNSU = isnull(DesconhecimentoNSU,0),"
                SQL += "d.ProtocoloSefazDesconhecimento,"
                SQL += "d.DataHoraDesconhecimento,"
                SQL += "d.UsuarioDesconhecimento,"
                SQL += "IdentificaoUsuarioDesconhecimento=u2.nome,"
                SQL += "NaoRealizadaNSU = isnull(NaoRealizadaNSU,0),"
                SQL += "d.ProtocoloSefazNaoRealizada,"
                SQL += "d.DataHoraNaoRealizada,"
                SQL += "d.UsuarioNaoRealizada,"
                SQL += "IdentificacaoUsuarioNaoRealizada=u3.nome,"
                SQL += "CienciaNSU = isnull(CienciaNSU,0),"
                SQL += "d.ProtocoloSefazCiencia,"
                SQL += "d.MotivoRejeicaoCiencia,"
                SQL += "d.DataHoraCiencia,"
                SQL += "d.UsuarioCiencia,"
                SQL += "IdentificaoUsuarioCiencia=u4.nome,"
                SQL += "CancelamentoNSU = isnull(CancelamentoNSU,0),"
                SQL += "d.DataHoraDownloadNFE,"
                SQL += "d.CodigoRespostaDownloadNFE,"
                SQL += "d.MensagemRespostaDownloadNFE,"
                SQL += "d.UsuarioDownloadNFE,"
                SQL += "IdentificaoUsuarioDownloadNFE=u5.nome,"
                SQL += "Captcha = d.CaptchaTexto"

                SQL += " from RFDNFEConsultaDest d with (nolock)"

                SQL += " LEFT JOIN RFDNFE e with (NOLOCK)"
                SQL += " ON (	e.CaixaEntrada		= d.CaixaEntrada"
                SQL += " and	e.ChaveAcessoNFE	= d.ChaveAcessoNFE )"

                ' This join is keyed on columns of e, not d, so n can only match when the RFDNFE
                ' row exists. Without it, Tipo falls to '?'.
                SQL += " LEFT JOIN TORROREXNota1 n with (NOLOCK)"
                SQL += " ON (	e.CaixaEntrada		= n.CaixaEntrada"
                SQL += " and	e.CNPJCPFEmitente	= n.CNPJCPFEmitente  "
                SQL += " and	e.Serie	= n.Serie  "
                SQL += " and	e.Numero	= n.Numero )"

                ' Each user column gets its own Usuario alias (u to u5) to resolve a different
                ' name. The length test keeps a blank cpf from matching a blank user column.
                SQL += " left join Usuario u with (NOLOCK) on (u.cpf=d.UsuarioConfirmacao) and len(rtrim(u.cpf))>0"
                SQL += " left join Usuario u2 with (NOLOCK) on (u2.cpf=d.UsuarioDesconhecimento) and len(rtrim(u2.cpf))>0"
                SQL += " left join Usuario u3 with (NOLOCK) on (u3.cpf=d.UsuarioNaoRealizada) and len(rtrim(u3.cpf))>0"
                SQL += " left join Usuario u4 with (NOLOCK) on (u4.cpf=d.UsuarioCiencia) and len(rtrim(u4.cpf))>0"
                SQL += " left join Usuario u5 with (NOLOCK) on (u5.cpf=d.UsuarioDownloadNFE) and len(rtrim(u5.cpf))>0"

                ' This condition is true for any non-null CaixaEntrada and gives every later
                ' filter a WHERE to start with " and".
                SQL += " where d.CaixaEntrada = d.CaixaEntrada"

                ' The inbox restriction is dropped only when neither TodasCaixas nor a cross-inbox
                ' key list is given.
                If FiltroChaveTodas.Trim.Length = 0 And Not TodasCaixas Then
                    SQL += " and d.CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
                End If

                ' This emission-date floor applies on top of every Status branch below, including
                ' the one where IgnorarDatas suppresses the regular date range.
                If DataInicioEnvioXML.Trim.Length <> 0 Then
                    SQL += " and d.DataEmissao >= " & Funcoes.aspas(Format(CDate(DataInicioEnvioXML), "yyyy/MM/dd"))
                End If

                If Status = "<todos>" Then
                    If Not IgnorarDatas Then
                        SQL += " and d.DataEmissao >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                        SQL += " and d.DataEmissao <= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
                    End If
                ElseIf Status = "<elegivel para download>" Then

                    ' Status codes '1' (Não Manifestado) and '6' (Ciência Rejeitada) are never
                    ' eligible. Among the rest, a row qualifies if any one of the OR branches
                    ' below holds.
                    SQL += " and d.Status not in ('1','6')"
                    SQL += " and ("
                    SQL += " isnull(d.CodigoRespostaDownloadNFE,'') = ''"
                    SQL += " OR ("
                    ' Response codes '137' and '999' qualify only within five days of
                    ' DataHoraCiencia, measured with DATEDIFF(day), which counts calendar-day
                    ' boundaries. A Ciência dated five boundaries ago still passes, and six does
                    ' not.
                    SQL += "       datediff(day, d.DataHoraCiencia, GETDATE()) <= 5"
                    SQL += "       and  d.CodigoRespostaDownloadNFE = '137'"
                    SQL += "     )"
                    SQL += " OR ("
                    ' Code '138' qualifies only while no RFDNFE row in any inbox has the same
                    ' access key.
                    SQL += "       d.CodigoRespostaDownloadNFE = '138'"
                    SQL += " and not exists (select 1 from  RFDNFE x with (NOLOCK) where d.ChaveAcessoNFE = x.ChaveAcessoNFE)"
                    SQL += "     )"
                    SQL += " OR ("
                    SQL += "       datediff(day, d.DataHoraCiencia, GETDATE()) <= 5"
                    SQL += "       and  d.CodigoRespostaDownloadNFE = '999'"
                    SQL += "     )"
                    ' A download message containing ERRO, or response code '109', qualifies
                    ' regardless of age.
                    SQL += " OR d.MensagemRespostaDownloadNFE like '%ERRO%'"
                    SQL += " OR d.CodigoRespostaDownloadNFE = '109'"
                    SQL += " )"

                ElseIf Status = "<xml recebidos NSU>" Then
                    ' Only rows with some download response code are included.
                    SQL += " and isnull(d.CodigoRespostaDownloadNFE,'') <> ''"

                    If Not IgnorarDatas Then
                        SQL += " and d.DataHoraDownloadNFE >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                        SQL += " and d.DataHoraDownloadNFE <= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
                        ' This ERRO exclusion sits inside the date block, so it is applied only
                        ' when IgnorarDatas is False.
                        SQL += " and d.MensagemRespostaDownloadNFE not like '%ERRO%'"
                    End If

                Else
                    ' Any other Status is expected to start with its one-character code. For
                    ' example, "2-Ciência da Operação" filters d.Status = '2' and takes its date
                    ' range from DataHoraCiencia. Codes 1 and 8 get no date range.
                    SQL += " and d.Status = " & Funcoes.aspas(Mid(Status, 1, 1))
                    If Not IgnorarDatas Then
                        If Mid(Status, 1, 1) = "2" Then
                            SQL += " and d.DataHoraCiencia >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                            SQL += " and d.DataHoraCiencia <= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
                        ElseIf Mid(Status, 1, 1) = "3" Then
                            SQL += " and d.DataHoraDesconhecimento >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                            SQL += " and d.DataHoraDesconhecimento <= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
                        ElseIf Mid(Status, 1, 1) = "4" Then
                            SQL += " and d.DataHoraNaoRealizada >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                            SQL += " and d.DataHoraNaoRealizada <= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
                        ElseIf Mid(Status, 1, 1) = "5" Then
                            SQL += " and d.DataHoraCiencia >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                            SQL += " and d.DataHoraCiencia <= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
                        ElseIf Mid(Status, 1, 1) = "6" Or Mid(Status, 1, 1) = "7" Then
                            SQL += " and d.DataHoraCiencia >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                            SQL += " and d.DataHoraCiencia <= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
                        End If
                    End If
                End If

                If ManifestacaoExterna Then
                    If Status = "<todos>" Or Status = "<elegivel para download>" Then
                        SQL += " and (     d.UsuarioCiencia = '<manifestacao_externa>'"
                        SQL += "       OR  d.UsuarioDesconhecimento = '<manifestacao_externa>'"
                        SQL += "       OR  d.UsuarioNaoRealizada = '<manifestacao_externa>'"
                        SQL += "       OR  d.UsuarioConfirmacao = '<manifestacao_externa>'"
                        SQL += "     )"

                    ElseIf Mid(Status, 1, 1) = "2" Then
                        SQL += " and d.UsuarioCiencia = '<manifestacao_externa>'"

                    ElseIf Mid(Status, 1, 1) = "3" Then
                        SQL += " and d.UsuarioDesconhecimento = '<manifestacao_externa>'"

                    ElseIf Mid(Status, 1, 1) = "4" Then
                        SQL += " and d.UsuarioNaoRealizada = '<manifestacao_externa>'"

                    ElseIf Mid(Status, 1, 1) = "5" Then
                        SQL += " and d.UsuarioConfirmacao = '<manifestacao_externa>'"

                    End If
                End If

                ' Only the exact upper-case values "COM" and "SEM" change the query, and any other
                ' non-blank value is ignored.
                If FiltroXMLGFE.Trim <> "" Then
                    If FiltroXMLGFE = "COM" Then
                        SQL += " and e.DataHoraGravacao is not null"
                    ElseIf FiltroXMLGFE = "SEM" Then
                        SQL += " and e.DataHoraGravacao is null"
                    End If
                End If

                ' The comma-separated NSU list matches notes through RFDNFEConsultaDestNSU, so a
                ' note appears once even if several of its NSUs match.
                If FiltroNSU.Trim.Length <> 0 Then

                    Dim Temp As String
                    Dim vFiltro() As String
                    Dim i As Integer
                    Dim Numero As Long

                    Temp = ""
                    vFiltro = FiltroNSU.Split(",")

                    For i = 0 To vFiltro.Length - 1
                        ' Entries that are blank or do not parse as Long are dropped, and the rest
                        ' are re-emitted from the parsed number. For example, "10, abc,012"
                        ' becomes "10,12,".
                        If vFiltro(i).Trim.Length <> 0 AndAlso Long.TryParse(vFiltro(i).Trim(), Numero) Then Temp = Temp + Numero.ToString() + ","
                    Next

                    ' The trailing comma is cut. If every entry was rejected, the list becomes
                    ' NULL, and "in (NULL)" matches no row, so the result is empty rather than
                    ' unfiltered.
                    If Temp.Length > 0 Then Temp = Mid(Temp, 1, Temp.Length - 1) Else Temp = "NULL"

                    SQL += " and exists (select 1 from RFDNFEConsultaDestNSU l"
                    SQL += " where l.CaixaEntrada = d.CaixaEntrada"
                    SQL += " and l.ChaveAcessoNFE = d.ChaveAcessoNFE"
                    SQL += " and l.LocalNsu in (" + Temp + ")"
                    SQL += ")"

                End If

                ' FiltroChave takes precedence: FiltroChaveTodas is used only when FiltroChave is
                ' blank. Either one restricts to the listed access keys.
                If FiltroChave.Trim.Length <> 0 Or FiltroChaveTodas.Trim.Length <> 0 Then
                    Dim Temp As String
                    Dim vFiltro() As String
                    Dim i As Integer
                    Dim auxFiltroChave As String

                    auxFiltroChave = FiltroChave.Trim

                    If auxFiltroChave.Trim.Length = 0 Then
                        auxFiltroChave = FiltroChaveTodas.Trim
                    End If

                    Temp = ""
                    vFiltro = auxFiltroChave.Split(",")

                    For i = 0 To vFiltro.Length - 1
                        ' Each non-blank key is passed through Funcoes.aspas before joining, as
                        ' the other literal values in this query are.
                        If vFiltro(i).Trim.Length <> 0 Then Temp += Funcoes.aspas(vFiltro(i).Trim) & ","
                    Next

                    ' As with the NSU list, an all-blank key list becomes NULL and returns no
                    ' rows.
                    If Temp.Length > 0 Then Temp = Mid(Temp, 1, Temp.Length - 1) Else Temp = "NULL"

                    SQL += " and d.ChaveAcessoNFE in (" + Temp + ")"

                End If

                '' FILTRO DA NF-E
                If FiltroNFE.Trim.Length <> 0 Then

                    ' Note numbers go through the same TryParse cleanup and are compared with the
                    ' number extracted from key positions 26 to 34. For example, "00045" is
                    ' compared as 45.
                    Dim Temp As String
                    Dim vFiltro() As String
                    Dim i As Integer
                    Dim Numero As Long

                    Temp = ""
                    vFiltro = FiltroNFE.Split(",")

                    For i = 0 To vFiltro.Length - 1
                        If vFiltro(i).Trim.Length <> 0 AndAlso Long.TryParse(vFiltro(i).Trim(), Numero) Then Temp = Temp + Numero.ToString() + ","
                    Next

                    If Temp.Length > 0 Then Temp = Mid(Temp, 1, Temp.Length - 1) Else Temp = "NULL"

                    SQL += " and convert(int, substring(d.ChaveAcessoNFE,26,9)) in (" + Temp + ")"
                End If

                ' For code '8', the result excludes keys that also exist in RFDNFE under a
                ' different inbox.
                If Mid(Status, 1, 1) = "8" Then '' Ciência Duplicada
                    SQL += " and not exists (select 1 from  RFDNFE x with (NOLOCK)"
                    SQL += " where x.CaixaEntrada	<> d.CaixaEntrada"
                    SQL += " and	x.ChaveAcessoNFE = d.ChaveAcessoNFE )"
                End If


                ' Notes are ordered by issuer name, while the log path orders by consultation
                ' time.
                SQL += " order by d.RazaoSocialEmitente"



            End If

            ' A CommandTimeout of 0 lets the OLE DB command wait without a time limit, so long
            ' queries are not cut off.
            cmd.CommandTimeout = 0
            cmd.CommandText = SQL

            DataSetNotas = New System.Data.DataSet
            Adaptador = New System.Data.OleDb.OleDbDataAdapter
            Adaptador.SelectCommand = cmd
            ' The result table is named "TabelaChaves" because both the grid's DataMember and the
            ' copy below look it up by that name.
            Adaptador.Fill(DataSetNotas, "TabelaChaves")

            If DataGridView1 IsNot Nothing Then
                DataGridView1.DataSource = DataSetNotas
                DataGridView1.DataMember = "TabelaChaves"

            Else
                ' Copy gives the caller a table detached from the local DataSet, replacing the
                ' reference passed ByRef. If both outputs are Nothing, the query runs and its rows
                ' are discarded.
                If TabelaChaves IsNot Nothing Then
                    TabelaChaves = DataSetNotas.Tables("TabelaChaves").Copy
                End If

            End If


        Catch Ex As System.Data.OleDb.OleDbException
            ' Database errors and all other errors are rethrown as a plain Exception, with a
            ' prefix that tells which kind occurred.
            Throw New Exception("Aviso do Banco de Dados: " + Ex.Message)

        Catch Ex As Exception
            Throw New Exception("Mensagem do Processamento: " + Ex.Message)

        Finally
            ' The connection is closed on every exit path, success or failure, whenever it is open
            ' at this point.
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Sub

End Class

' Reads and updates the recipient-side NF-e records of the current CaixaEntrada through the shared
' DB connection and cmd command, building each statement as text in the shared SQL field.
' PopulaGridNotasGDFELight assembles a filtered listing, joined to stored XML records and user
' names, and hands it either to a grid or to the caller's DataTable. RecuperaStatusManifestacao
' reads the status for one access key, and GravaLogDownloadXML records a download outcome for one
' access key. Each of these three opens DB when it is closed and closes it in Finally, so DB is
' left closed when they return, even if it was open before the call. UmDosParticipantesSaoCliente
' uses its own connection to a second database instead. Failures are rethrown as a plain Exception
' whose message carries a Portuguese prefix.
Imports System.Data.OleDb

Partial Public Class NFEManifestDestFuturo

    ''' <summary>
    ''' Builds one SELECT from the filter arguments and fills a DataSet table named "TabelaChaves".
    ''' The result goes to DataGridView1 when it is given; otherwise it replaces TabelaChaves
    ''' through ByRef; if both are Nothing, the rows are read and then dropped.
    ''' </summary>
    Public Sub PopulaGridNotasGDFELight(ByRef DataGridView1 As System.Windows.Forms.DataGridView, Status As String, FiltroXMLGFE As String _
                                   , DataInicio As String, DataFinal As String, IgnorarDatas As Boolean _
                                   , ByRef TabelaChaves As System.Data.DataTable _
                                   , FiltroNSU As String _
                                   , FiltroChave As String _
                                   , FiltroNFE As String _
                                   , Manifestacao As Boolean _
                                   , DataInicioEnvioXML As String)

        Try

            Dim DataSetDataGridView1 As System.Data.DataSet

            ' Unbinding and clearing first removes old rows and columns even if the query below
            ' then fails.
            If Not DataGridView1 Is Nothing Then
                DataGridView1.DataSource = Nothing
                DataGridView1.Rows.Clear()
                DataGridView1.Columns.Clear()
            End If

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "select "
            SQL = SQL & "d.CNPJCPFEmitente,"

            SQL = SQL & "d.RazaoSocialEmitente,"
            ' Takes nine characters from position 26 of the access key as an integer; FiltroNFE
            ' later compares against this same expression, so the displayed number and the filter
            ' agree.
            SQL = SQL & "NumeroNFE = convert(int, substring(d.ChaveAcessoNFE,26,9)),"
            SQL = SQL & "DataEmissao = ISNULL(d.DataEmissao,''),"
            SQL = SQL & "d.ChaveAcessoNFE,"
            SQL = SQL & "d.NSU,"
            SQL = SQL & "d.DataHoraConsulta,"
            ' Joins the one-character code to its label, for example '3' gives '3-Desconhecimento
            ' da Operação'; the Else branch below reads that first character back out of a
            ' selected Status.
            SQL = SQL & "Status = d.status + case"
            SQL = SQL & " when d.status = '1' then '-Não Manifestado'"
            SQL = SQL & " when d.status = '2' then '-Ciência da Operação'"
            SQL = SQL & " when d.status = '3' then '-Desconhecimento da Operação'"
            SQL = SQL & " when d.status = '4' then '-Operação Não Realizada'"
            SQL = SQL & " when d.status = '5' then '-Conf. Operação/Validação'"
            SQL = SQL & " when d.status = '6' then '-Ciência Rejeitada'"
            SQL = SQL & " when d.status = '7' then '-Destinatario Divergente'"
            SQL = SQL & " when d.status = '8' then '-Ciência Duplicada'"
            SQL = SQL & " end,"
            SQL = SQL & "d.IEEmitente,"
            SQL = SQL & "tpNF = case when d.tpNF = '0' then '0-Entrada' else '1-Saida' end,"
            SQL = SQL & "d.ValorTotal"
            ' These extra columns are added only when Manifestacao is True, but the joins to
            ' RFDNFE and Usuario are always present, so the FiltroXMLGFE conditions on e work in
            ' both cases.
            If Manifestacao Then
                SQL = SQL & ", StatusXMLGDFE = isnull(e.Status,'') + case"
                SQL = SQL & " when isnull(e.Status,'') = '4' then '-Processadas pela SEFAZ'"
                SQL = SQL & " when isnull(e.Status,'') = '7' then '-Canceladas'"
                SQL = SQL & " when isnull(e.Status,'') = 'X' then '-Impedidas para o SPED'"
                SQL = SQL & " when isnull(e.Status,'') = 'C' then '-Canceladas ainda sem XML'"
                SQL = SQL & " when isnull(e.Status,'') = 'E' then '-Canceladas via Evento'"
                SQL = SQL & " else '' end"
                SQL = SQL & ", DataHoraGravacaoXMLGDFE = e.DataHoraGravacao"
                SQL = SQL & ", CienciaNSU = isnull(CienciaNSU,0)"

                SQL = SQL & ", d.ProtocoloSefazCiencia"
                SQL = SQL & ", d.MotivoRejeicaoCiencia"
                SQL = SQL & ", d.DataHoraCiencia"
                SQL = SQL & ", d.UsuarioCiencia"
                SQL = SQL & ", IdentificaoUsuarioCiencia=u4.nome"
                SQL = SQL & ", d.DataHoraDownloadNFE"
                SQL = SQL & ", d.CodigoRespostaDownloadNFE"
                SQL = SQL & ", d.MensagemRespostaDownloadNFE"
                SQL = SQL & ", d.UsuarioDownloadNFE"
                SQL = SQL & ", IdentificaoUsuarioDownloadNFE=u5.nome"
                SQL = SQL & ", Captcha = d.CaptchaTexto"
            End If
            SQL = SQL & " from RFDNFEConsultaDest d with (nolock)"
            SQL = SQL & " LEFT JOIN RFDNFE e with (NOLOCK)"
            SQL = SQL & " ON (	e.CaixaEntrada		= d.CaixaEntrada"
            SQL = SQL & " and	e.ChaveAcessoNFE	= d.ChaveAcessoNFE )"
            SQL = SQL & " LEFT JOIN TORROREXNota1 n with (NOLOCK)"
            SQL = SQL & " ON (	e.CaixaEntrada		= n.CaixaEntrada"
            SQL = SQL & " and	e.CNPJCPFEmitente	= n.CNPJCPFEmitente  "
            SQL = SQL & " and	e.Serie	= n.Serie  "
            SQL = SQL & " and	e.Numero	= n.Numero )"
            ' The length test on the trimmed cpf keeps users with a blank cpf from matching a
            ' blank UsuarioCiencia; the same rule applies to u5.
            SQL = SQL & " left join Usuario u4 with (NOLOCK) on (u4.cpf=d.UsuarioCiencia) and len(rtrim(u4.cpf))>0"
            SQL = SQL & " left join Usuario u5 with (NOLOCK) on (u5.cpf=d.UsuarioDownloadNFE) and len(rtrim(u5.cpf))>0"
            SQL = SQL & " where d.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL = SQL & " and d.DataEmissao is not null "
            ' This lower bound on DataEmissao applies under every Status choice and is combined
            ' with any range added below.
            If Not DataInicioEnvioXML.Trim.Length = 0 Then
                SQL = SQL & " and d.DataEmissao >= " & Funcoes.aspas(Format(CDate(DataInicioEnvioXML), "yyyy/MM/dd"))
            End If

            If Status = "<todos>" Then
                If IgnorarDatas = False Then
                    SQL = SQL & " and d.DataEmissao >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                    SQL = SQL & " and d.DataEmissao <= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
                End If
            ElseIf Status = "<elegivel para download>" Then
                ' Eligible rows have no download response yet and a status other than '1' or '6';
                ' the date arguments are ignored in this branch.
                SQL = SQL & " and isnull(d.CodigoRespostaDownloadNFE,'') = ''"
                SQL = SQL & " and d.Status not in ('1','6')"
            ElseIf Status = "<xml recebidos NSU>" Then
                ' Here the date range filters on the download time rather than on the emission
                ' date.
                SQL = SQL & " and isnull(d.CodigoRespostaDownloadNFE,'') <> ''"
                If IgnorarDatas = False Then
                    SQL = SQL & " and d.DataHoraDownloadNFE >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                    SQL = SQL & " and d.DataHoraDownloadNFE <= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
                End If
            Else
                ' Any other Status is taken as a status code by its first character, for example
                ' "5-Conf. Operação/Validação" filters on '5'.
                SQL = SQL + " and d.Status = " & Funcoes.aspas(Mid(Status, 1, 1))
                If IgnorarDatas = False Then
                    ' For codes 6 and 7 the range applies to DataHoraCiencia; other codes get no
                    ' date condition at all.
                    If Mid(Status, 1, 1) = "6" Or Mid(Status, 1, 1) = "7" Then ' Ciencia Rejeitada
                        SQL = SQL & " and d.DataHoraCiencia >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                        SQL = SQL & " and d.DataHoraCiencia <= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
                    ElseIf Status = "<xml recebidos NSU>" Then
                        SQL = SQL & " and d.DataHoraDownloadNFE >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                        SQL = SQL & " and d.DataHoraDownloadNFE <= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
                    End If
                End If
            End If

            ' Only the exact values "COM" and "SEM" filter on whether an XML was stored; any other
            ' non-blank value adds nothing.
            If Not FiltroXMLGFE.Trim = "" Then
                If FiltroXMLGFE = "COM" Then
                    SQL = SQL & " and e.DataHoraGravacao is not null"
                ElseIf FiltroXMLGFE = "SEM" Then
                    SQL = SQL & " and e.DataHoraGravacao is null"
                End If
            End If

            If FiltroNSU.Trim.Length <> 0 Then
                Dim ArrayNSU() As String

                Dim FiltroNSU1 As String

                'Passando os Filtros para NSU
                FiltroNSU1 = ""
                ' Example: "12, 0034,,5" parses to 12, 34 and 5, blanks are skipped, and
                ' "12,34,5," loses its trailing comma. Text that is not a number makes Long.Parse
                ' throw, which reaches the general Catch.
                ArrayNSU = FiltroNSU.Split(",")

                For Index = 0 To ArrayNSU.Length - 1
                    If Not ArrayNSU(Index).Trim.Length = 0 Then
                        FiltroNSU1 = FiltroNSU1 & Long.Parse(ArrayNSU(Index).Trim).ToString + ","
                    End If
                Next

                ' If every entry was blank, FiltroNSU1 is empty and Mid is given length -1, which
                ' raises an exception instead of running the query.
                FiltroNSU1 = Mid(FiltroNSU1, 1, FiltroNSU1.Length - 1)

                ' Matches a note when any of its rows in RFDNFEConsultaDestNSU has one of the
                ' listed LocalNsu values.
                SQL = SQL & " and exists (select 1 from RFDNFEConsultaDestNSU l"
                SQL = SQL & " where l.CaixaEntrada = d.CaixaEntrada"
                SQL = SQL & " and l.ChaveAcessoNFE = d.ChaveAcessoNFE"
                SQL = SQL & " and l.LocalNsu in (" & FiltroNSU1 & ")"
                SQL = SQL & ")"
            End If

            If Not FiltroChave.Trim.Length = 0 Then
                Dim FiltroChave1 As String
                Dim ArrayChave() As String

                'Passando os Filtros das Chaves
                FiltroChave1 = FiltroChave.Trim
                Dim FiltroChave2 As String

                FiltroChave2 = ""
                ArrayChave = FiltroChave1.Split(",")

                For Index = 0 To ArrayChave.Length - 1
                    If Not ArrayChave(Index).Trim.Length = 0 Then
                        ' Each key is passed through Funcoes.aspas before joining, while NSU and
                        ' note numbers are inserted as parsed integers.
                        FiltroChave2 = FiltroChave2 + (Funcoes.aspas(ArrayChave(Index).Trim) & ",")
                    End If
                Next

                FiltroChave2 = Mid(FiltroChave2, 1, FiltroChave2.Length - 1)
                SQL = SQL & " and d.ChaveAcessoNFE in (" & FiltroChave2 & ")"

            End If

            If Not FiltroNFE.Trim.Length = 0 Then
                Dim FiltroNota As String
                Dim ArrayNota() As String
                FiltroNota = ""

                ArrayNota = FiltroNFE.Split(",")

                For Index = 0 To ArrayNota.Length - 1
                    If Not ArrayNota(Index).Trim.Length = 0 Then
                        FiltroNota = FiltroNota + Long.Parse(ArrayNota(Index).Trim).ToString + ","
                    End If
                Next
                FiltroNota = Mid(FiltroNota, 1, FiltroNota.Length - 1)
                ' Parsing through Long and then ToString drops leading zeros, so "000123" matches
                ' the integer 123 produced by the convert.
                SQL = SQL & " and convert(int, substring(d.ChaveAcessoNFE,26,9)) in (" & FiltroNota & ")"
            End If
            SQL = SQL & " order by d.RazaoSocialEmitente"

            ' A zero timeout makes OleDb wait for the command without any limit.
            cmd.CommandTimeout = 0
            cmd.CommandText = SQL

            Dim Adapter As OleDbDataAdapter = New OleDbDataAdapter

            DataSetDataGridView1 = New System.Data.DataSet()

            Adapter.SelectCommand = cmd
            ' The shared cmd is used as the adapter's select command, so it runs on whichever
            ' connection cmd already has.
            Adapter.Fill(DataSetDataGridView1, "TabelaChaves")

            If Not DataGridView1 Is Nothing Then
                DataGridView1.DataSource = DataSetDataGridView1
                DataGridView1.DataMember = "TabelaChaves"
            ElseIf Not TabelaChaves Is Nothing Then
                ' A copy is taken, so the caller's table stays separate from the local DataSet.
                TabelaChaves = DataSetDataGridView1.Tables("TabelaChaves").Copy
            End If

        Catch ex2 As OleDbException
            ' Database errors get one prefix and all other errors, including parse failures, get
            ' another; only the message text is kept.
            Throw New Exception("Aviso do Banco de Dados: " + ex2.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " + ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns the trimmed Status of the first matching row, or an empty string when the key is not
    ''' found in the current CaixaEntrada.
    ''' </summary>
    Public Function RecuperaStatusManifestacao(ChaveAcessoNFE As String) As String
        RecuperaStatusManifestacao = ""
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "select Status from RFDNFEConsultaDest d with (nolock)"
            SQL = SQL & " where d.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL = SQL & " and d.ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()

            ' Only the first row is read; the box and key are expected to pick out one record.
            If RS.Read Then
                RecuperaStatusManifestacao = RS("Status").ToString.Trim
            End If

            RS.Close()

        Catch ex2 As OleDbException
            Throw New Exception("Aviso do Banco de Dados: " + ex2.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " + ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Stores the download response code, message and time, plus the logged-in user, on the note
    ''' identified by CaixaEntrada and access key. If no row matches, the update changes nothing and
    ''' raises no error.
    ''' </summary>
    Public Sub GravaLogDownloadXML(CodigoResposta As String _
                                   , MensagemResposta As String _
                                   , DataHoraResposta As String _
                                   , ChaveAcessoNFE As String)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "update RFDNFEConsultaDest set "

            SQL = SQL + "CodigoRespostaDownloadNFE = " & Funcoes.aspas(CodigoResposta) & ","
            SQL = SQL + "MensagemRespostaDownloadNFE = " & Funcoes.aspas(MensagemResposta) & ","
            ' The response time is trimmed and passed to Funcoes.SQLDate for a DATETIME value, not
            ' quoted as the other fields are.
            SQL = SQL + "DataHoraDownloadNFE = " & Funcoes.SQLDate(DataHoraResposta.Trim, "S", "DATETIME") & ","
            SQL = SQL + "UsuarioDownloadNFE = " & Funcoes.aspas(MySettingsUsuarioLogin)
            SQL = SQL & " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL = SQL & " and ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' A single Catch here gives every failure the database prefix.
            Throw New Exception("Aviso do Banco de Dados: " + ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the emitter, or the effective recipient if one is given, is an
    ''' Identificacao in TORROREXCaixaEntrada with status 'A' or 'B'.
    ''' </summary>
    Private Function UmDosParticipantesSaoCliente(DestinatarioEfetivoNFE As String _
                              , CNPJCPFEmitente As String) As Boolean
        UmDosParticipantesSaoCliente = False

        Dim DBGFEManifest As New System.Data.OleDb.OleDbConnection
        Dim cmd1 As New System.Data.OleDb.OleDbCommand

        ' Uses a separate connection on MySettingsConnectionStringDB2 with a 60-second timeout, so
        ' the shared DB connection is untouched; the shared SQL and RS fields are still
        ' overwritten.
        DBGFEManifest.ConnectionString = MySettingsConnectionStringDB2

        cmd1.Connection = DBGFEManifest
        cmd1.CommandTimeout = 60

        Try

            If DBGFEManifest.State = ConnectionState.Closed Then
                DBGFEManifest.Open()
            End If

            SQL = "select Identificacao from TORROREXCaixaEntrada e with (NOLOCK)"
            SQL = SQL + " where Status in ('A','B')"
            SQL = SQL + " and Identificacao IN (" & Funcoes.aspas(CNPJCPFEmitente)

            ' A blank recipient leaves the IN list with the emitter alone.
            If Not DestinatarioEfetivoNFE.Trim.Length = 0 Then
                SQL = SQL + "," & Funcoes.aspas(DestinatarioEfetivoNFE)
            End If

            SQL = SQL + ")"

            cmd1.CommandText = SQL
            RS = cmd1.ExecuteReader()

            ' Any single returned row is enough; which participant matched is not reported.
            If RS.Read Then
                UmDosParticipantesSaoCliente = True
            End If

        Catch ex As Exception
            Throw New Exception("Aviso do Banco de Dados: " + ex.Message)
        Finally
            ' Only this method's own connection is closed, and it is closed whether the check
            ' succeeded or threw.
            If DBGFEManifest.State = ConnectionState.Open Then
                DBGFEManifest.Close()
            End If
        End Try


    End Function

End Class

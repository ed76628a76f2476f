Imports System.Data.OleDb

''' <summary>
''' Form for reviewing and changing the SPED documents of one inbox (CaixaEntrada) in one
''' competence. It loads either exit NFes, which can be re-imported into a later (extemporaneous)
''' competence, or Buffer_C100 documents, whose entry date can be changed or which can be marked for
''' deletion. The chosen type, competence and filters drive the query. Edits are kept in the grid
''' and flagged in the Acao column until btnSalvar_Click applies them.
''' </summary>
Public Class frmEditarMovtoSPED
    ''' <summary>
    ''' Helper whose aspas function wraps the text values placed into the SQL strings built below;
    ''' numeric values go through Val instead.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Connection to the SPED database (ConnectionStringSPED). btnRefresh_Click and btnSalvar_Click
    ''' open it when closed and close it in their Finally blocks.
    ''' </summary>
    Dim DB As New OleDbConnection
    ''' <summary>
    ''' Shared command on DB whose CommandText is replaced for each statement. btnSalvar_Click
    ''' raises its timeout to 600 seconds for the procedure calls, and that value then stays for
    ''' every later statement run through cmd.
    ''' </summary>
    Dim cmd As New OleDbCommand
    ''' <summary>
    ''' Holds the first result row of PrTurboSPEDSalvarDOC. It has to be closed before cmd runs
    ''' anything else on the same connection.
    ''' </summary>
    Dim RS As OleDbDataReader
    Dim DSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter
    ''' <summary>
    ''' Second connection, to the MySettingsConnectionStringMYGASGER database. btnSalvar_Click uses
    ''' it, through cmd2, only to move the ticket date.
    ''' </summary>
    Dim DB2 As New OleDbConnection
    Dim cmd2 As New OleDbCommand

    ''' <summary>
    ''' First day of the competence the picker starts on, worked out in Form_Load.
    ''' </summary>
    Dim CompetenciaInicial As DateTime
    ''' <summary>
    ''' Set by txtCompetencia_ValueChanged when either competence status is not 'A' or the server is
    ''' the historical one. btnSalvar_Click reads it before writing anything.
    ''' </summary>
    Dim OperacaoProibida As Boolean = False
    ''' <summary>
    ''' Two-character model code sliced from the start of the combo text, e.g. '55' from '55-NFe
    ''' (Saída)'.
    ''' </summary>
    Dim TipoDocumento As String = ""
    ''' <summary>
    ''' '1' for the exit entries recognised in cmbTipoDocumento_SelectedIndexChanged, otherwise '0'.
    ''' Together with TipoDocumento it selects the query, the grid layout and the save path.
    ''' </summary>
    Dim IND_OPER As String = ""
    ''' <summary>
    ''' Competence shown by the picker as a four-digit year and a two-digit month (month 3 becomes
    ''' '03'). Both filter the Buffer_C100 query and feed the E111 rebuild.
    ''' </summary>
    Dim ANO As String = ""
    Dim MES As String = ""
    ''' <summary>
    ''' Year and month of the entry date of the last row updated in the non-exit save path. When
    ''' both are set, the E111 rebuild also runs for that competence.
    ''' </summary>
    Dim ANONOVO As String = ""
    Dim MESNOVO As String = ""

    ''' <summary>
    ''' Inbox that scopes the queries, procedure calls and updates. It and the other public fields
    ''' must be assigned by the caller before the form is shown, because Form_Load reads them.
    ''' </summary>
    Public CaixaEntrada As String = ""
    Public ConnectionStringSPED As String = ""
    ''' <summary>
    ''' 'S' marks the historical database. With a non-zero MySettingsExercicioEscolhido it restricts
    ''' the picker to that year, and it also blocks saving and the status-X move.
    ''' </summary>
    Public MySettingsEstaServidorHistorico As String = ""
    Public MySettingsExercicioEscolhido As String = ""
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public MySettingsUsuarioLogin As String = ""
    ''' <summary>
    ''' Must be 'S' for MoverParaOStatusXToolStripMenuItem_Click to go ahead.
    ''' </summary>
    Public MySettingsTrocarStatusNFE As String = ""
    ''' <summary>
    ''' When True, only the first three document types are offered, the manifestation filter combo
    ''' gets no entries, and the blocked-competence check in btnRefresh_Click is skipped.
    ''' </summary>
    Public SomenteSaida As Boolean = False

    ''' <summary>
    ''' Binds both commands to their connections and picks the starting competence. It then fills
    ''' the type and filter combos and applies the first type, so TipoDocumento, IND_OPER and the
    ''' button states are set before any refresh.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Me.Load

        DB.ConnectionString = ConnectionStringSPED
        cmd.Connection = DB
        cmd.CommandTimeout = 120
        DB2.ConnectionString = MySettingsConnectionStringMYGASGER
        cmd2.Connection = DB2
        cmd2.CommandTimeout = 120
        '
        If MySettingsEstaServidorHistorico = "S" And Val(MySettingsExercicioEscolhido) <> 0 Then
            ' On the historical server with a chosen year, the picker is limited to that calendar
            ' year and starts in January. The literals are written day first, so CDate relies on a
            ' culture that reads dd/MM/yyyy.
            txtCompetencia.Value = CDate("01/01/" + MySettingsExercicioEscolhido)
            txtCompetencia.MinDate = CDate("01/01/" + MySettingsExercicioEscolhido)
            txtCompetencia.MaxDate = CDate("31/12/" + MySettingsExercicioEscolhido)
            CompetenciaInicial = CDate("01/01/" + MySettingsExercicioEscolhido)
        Else
            ' The current month is only a first value. It is replaced right after by the active
            ' competence that CompetenciaAtual returns for the inbox through its ByRef year and
            ' month arguments.
            CompetenciaInicial = CDate("01/" + Format(Now, "MM/yyyy"))
            Dim AnoAtivo As String = ""
            Dim MesAtivo As String = ""
            Dim RangeAnoValido As New TSPEDCompetencia(MySettingsConnectionStringCENTRALIZADOR)
            RangeAnoValido.CompetenciaAtual(CaixaEntrada, AnoAtivo, MesAtivo)
            ' Builds '01/MM/yyyy' from the returned month and year; if either comes back empty,
            ' CDate cannot convert the text and throws here.
            CompetenciaInicial = CDate("01/" + MesAtivo + "/" + AnoAtivo)
        End If
        '
        txtCompetencia.Value = CompetenciaInicial

        ' The first three entries are always offered and the rest only when SomenteSaida is False.
        ' Every entry begins with the two-character model code that the selection handler slices
        ' off.
        cmbTipoDocumento.Items.Clear()
        cmbTipoDocumento.Items.Add("55-NFe (Saída)")
        cmbTipoDocumento.Items.Add("66-NF3e (Entrada)")
        cmbTipoDocumento.Items.Add("62-NFCom (Entrada)")
        If Not SomenteSaida Then
            cmbTipoDocumento.Items.Add("55-NFe (Entrada)")
            cmbTipoDocumento.Items.Add("57-CTe (Entrada)")
            cmbTipoDocumento.Items.Add("01-NF (mod. 01)")
            cmbTipoDocumento.Items.Add("06-NF/Cta. Energ. Eletr. (mod. 06)")
            cmbTipoDocumento.Items.Add("07-NF Serv. Transp. (mod. 07)")
            cmbTipoDocumento.Items.Add("08-CTRC (mod. 08)")
            cmbTipoDocumento.Items.Add("21-NF Serv. Comunic. (mod. 21)")
            cmbTipoDocumento.Items.Add("22-NF Serv. Telecom. (mod. 22)")
            cmbTipoDocumento.Items.Add("28-NF/Cta. Gás (mod. 28)")
            cmbTipoDocumento.Items.Add("29-NF/Cta. Água (mod. 29)")
        End If

        ' Moving from no selection to index 0 raises SelectedIndexChanged. The direct call below
        ' runs the same handler again, which only repeats the same settings.
        cmbTipoDocumento.SelectedIndex = 0
        cmbTipoDocumento_SelectedIndexChanged(cmbTipoDocumento, e)

        If Not SomenteSaida Then
            ' These texts must match, character for character, the strings compared in
            ' btnRefresh_Click; the empty first entry means no manifestation filter.
            cmbFiltro.Items.Add("")
            cmbFiltro.Items.Add("Filtrar Sem Nenhuma Manifest.")
            cmbFiltro.Items.Add("Filtrar Sem Manifestação Definitiva")
            cmbFiltro.Items.Add("Filtrar Manifest. Confirmação")
            cmbFiltro.Items.Add("Filtrar Manifest. Ciência")
            cmbFiltro.Items.Add("Filtrar Manifest. Desconhecimento")
            cmbFiltro.Items.Add("Filtrar Manifest. Não Realizada")
        End If

        ' Index 0 is the empty entry, so a newly opened form starts unfiltered.
        cmbFiltro.SelectedIndex = 0

    End Sub

    Private Sub btnSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the grid and adapts the controls to the chosen type. Exit types cannot be marked for
    ''' deletion, get no entry-date change and no status-X move; models 66 and 62 also lose the
    ''' status-X move. Only '55-NFe (Entrada)' uses the manifestation filter, and for it the
    ''' day-range boxes are disabled.
    ''' </summary>
    Private Sub cmbTipoDocumento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoDocumento.SelectedIndexChanged
        LimpaTela()

        btnMarcarExclusao.Enabled = True
        btnDesmarcarExclusao.Enabled = True
        MoverParaOStatusXToolStripMenuItem.Enabled = True

        ' Mid is 1-based and takes characters 1 and 2, so '57-CTe (Entrada)' gives '57'.
        TipoDocumento = Mid(cmbTipoDocumento.Text, 1, 2)

        ' The comparison is against the whole trimmed text, so '55-NFe (Entrada)' keeps IND_OPER
        ' '0' even though it shares model 55 with the exit entry.
        If cmbTipoDocumento.Text.Trim = "2D-ECFs" Or cmbTipoDocumento.Text.Trim = "55-NFe (Saída)" Or cmbTipoDocumento.Text.Trim = "01-NF Saída (mod. 01)" Or cmbTipoDocumento.Text.Trim = "59-SAT" Or cmbTipoDocumento.Text.Trim = "65-NFCe" Then
            IND_OPER = "1"
            btnMarcarExclusao.Enabled = False
            btnDesmarcarExclusao.Enabled = False
            mnuAlteraDataEntrada.Enabled = False
            MoverParaOStatusXToolStripMenuItem.Enabled = False
        Else
            IND_OPER = "0"
            mnuAlteraDataEntrada.Enabled = True
        End If
        '
        If TipoDocumento = "66" Or TipoDocumento = "62" Then
            MoverParaOStatusXToolStripMenuItem.Enabled = False
        End If
        '
        txtDe.Enabled = True
        txtAte.Enabled = True
        cmbFiltro.Enabled = False
        If cmbTipoDocumento.Text = "55-NFe (Entrada)" Then
            cmbFiltro.Enabled = True
            txtDe.Enabled = False
            txtAte.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Removing the columns drops the previous result, so rows of the last type, with their
    ''' different column names, do not stay on screen until the next refresh.
    ''' </summary>
    Private Sub LimpaTela()

        DataGridView1.Columns.Clear()

    End Sub

    ''' <summary>
    ''' Reloads the grid for the current type, competence and filters. Exit NFes come from the
    ''' invoice tables limited to a day range of the picker's month; other types come from
    ''' Buffer_C100 for the competence, one row per document. Any error is shown in a message box,
    ''' and DB is closed in Finally.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        '
        LimpaTela()
        '
        Dim Movto As New TSPED
        '
        If Not SomenteSaida Then
            ' A competence blocked for import stops the refresh, because saving from this screen
            ' can move documents between competences just as an import would.
            If Movto.FilaTicketTSPEDCompetenciaBloqueada(MySettingsConnectionStringMYGASGER, CaixaEntrada, ANO, MES) Then
                MsgBox("Esta Competência Se Encontra Bloqueada para a Importação de Documentos, e esta Funcionalidade Não Pode ser Executada por poder mover documentos para outra competencia como se fosse uma importação!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        End If

        Dim DataFinal As String = ""
        Dim DataInicial As String = ""
        ' Fills both bounds as dd/MM/yyyy strings of the picker's month. Only the exit NFe query
        ' uses them.
        DefineRangeDatas(DataInicial, DataFinal)

        Dim SQL As String = ""
        '
        Try
            '
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            '
            If TipoDocumento = "2D" Then ''' ECFs
            ElseIf TipoDocumento = "59" Then
            ElseIf TipoDocumento = "55" And IND_OPER = "1" Then ''' NFes Saída
                ' Exit NFe query, one row per invoice joined to its header in TORROREXNota1.
                ' AnoExtemp and MesExtemp start at the current year and month and are the cells
                ' the user edits to choose the competence the invoice is imported into.
                SQL = " SELECT Acao = '',"
                SQL += "AnoExtemp = " + Funcoes.aspas(Now.Year.ToString("#0000")) + ","
                SQL += "MesExtemp = " + Funcoes.aspas(Now.Month.ToString("#00")) + ","
                ' The left join limits Buffer_C100 to item line '1', so a document with several
                ' items is not repeated. AnoImportado and MesImportado are '' when the invoice has
                ' not been imported.
                SQL += "AnoImportado = isnull(p.Ano, ''),"
                SQL += "MesImportado = isnull(p.Mes, ''),"
                SQL += "e.Serie,"
                SQL += "e.Numero,"
                SQL += "e.NumeroNFE,"
                SQL += "DataEmissao = convert(smalldatetime,n.DataEmissao),"
                SQL += "DataEntradaSaida = convert(smalldatetime,n.DataEntradaSaida),"
                SQL += "e.CnpjCpf,"
                SQL += "e.RazaoSocial,"
                SQL += "e.ValorTotal,"
                SQL += "e.ChaveAcessoNFE,"
                SQL += "e.SeqRecepcao,"
                SQL += "e.CodigoResposta,"
                SQL += "e.MensagemResposta,"
                SQL += "e.CNPJCPFEmitente,"
                SQL += "e.RazaoSocialEmitente,"
                SQL += "StatusConsultaNFe = isnull(e.StatusConsultaNFe,'N'),"
                SQL += "n.DataEntradaSaidaApuracao,"
                SQL += "n.DataHoraImpSPED,"
                SQL += "n.TudoCertoParaSPED,"
                SQL += "n.UsuarioImpSPED,"
                SQL += "e.Status,"
                ' IND_EMIT is '0' when the emitter is the inbox itself and '1' otherwise. The save
                ' path passes it to PrTurboSPEDExcluirDOC.
                SQL += "IND_EMIT = case when n.CNPJCPFEmitente = n.CaixaEntrada then '0' else '1' end "
                SQL += " from RFDNFE e with (nolock), TORROREXNota1 n with (nolock)"
                SQL += " left join buffer_C100 p (NOLOCK) ON "
                SQL += " (  n.CaixaEntrada		        = p.CaixaEntrada"
                SQL += "    and		n.CNPJCPFEmitente	= p.CNPJCPFEmitentePK "
                SQL += "    and		n.Serie				= p.SER"
                SQL += "    and		n.Numero			= p.NUM_DOC"
                SQL += "    and     p.c170_num_item     = '1'"
                SQL += " )"
                SQL += " where e.CaixaEntrada = n.CaixaEntrada"
                SQL += " and e.CNPJCPFEmitente = n.CNPJCPFEmitente"
                SQL += " and e.ChaveAcessoNFE = n.ChaveAcessoNFE"
                SQL += " and e.NumeroNFE = n.NumeroNFE"
                SQL += " and e.CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
                ' Bounds are sent as yyyy/MM/dd text and are inclusive on both ends, so the last
                ' day is included when DataEmissao has no time of day.
                SQL += " and e.DataEmissao >= " + Funcoes.aspas(Format(CDate(DataInicial), "yyyy/MM/dd"))
                SQL += " and e.DataEmissao <= " + Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd"))
                ' Invoices flagged 'CANCELADA' and those whose TipoSaida is not 'X' are left out.
                SQL += " and	isnull(n.UsuarioImpSPED,'') <> 'CANCELADA'"
                SQL += " and n.TipoSaida = 'X'"
                '
                Dim SQLNFes As String = ""
                ' Optional number filter: one entry gives '=', a comma list gives IN. Val keeps
                ' the leading digits of each entry and entries worth 0 are dropped, so '12, x, 0,
                ' 15' becomes 'IN (12,15)'; if no entry survives, no filter is added.
                If txtNroNF.Text.Trim.Length <> 0 Then
                    Dim info() As String = txtNroNF.Text.Trim.Split(",")
                    If info.Count = 1 Then
                        ' With a single entry the whole text goes through Val, so a non-numeric
                        ' text becomes 0 and filters on number 0.
                        SQLNFes += " and e.Numero = " + Val(txtNroNF.Text.Trim).ToString
                    Else
                        Dim DetalhamentoNFe As String = ""
                        For i = 0 To info.Count - 1
                            If Val(info(i).Trim) <> 0 Then
                                DetalhamentoNFe += Val(info(i).Trim).ToString + ","
                            End If
                        Next
                        If DetalhamentoNFe.Trim.Length <> 0 Then
                            ' Removes the trailing comma the loop leaves after the last number.
                            DetalhamentoNFe = Mid(DetalhamentoNFe, 1, Len(DetalhamentoNFe) - 1)
                            SQLNFes += " and e.Numero IN (" & DetalhamentoNFe & ")"
                        End If
                    End If
                End If

                If SQLNFes.Trim.Length <> 0 Then
                    SQL += SQLNFes
                End If

            Else
                ' Buffer_C100 query: grouping by the document key yields one row per document.
                ' QtdeItens counts its item lines, and min() picks a single value for the fields
                ' repeated on each line.
                SQL = "select "
                SQL += " Acao = space(1),"
                SQL += " DT_DOC = min(DT_DOC),"
                SQL += " DT_E_S = min(DT_E_S),"
                SQL += " Serie = SER,"
                SQL += " Numero = NUM_DOC,"
                SQL += " Emitente = min(COD_PART),"
                SQL += " RazaoSocial = min(R150_PART_NOME),"
                SQL += " VL_DOC = min(VL_DOC),"
                SQL += " QtdeItens = count(*),"
                SQL += " Ano,"
                SQL += " Mes,"
                SQL += " CHV_NFE,"
                SQL += " CaixaEntrada,"
                SQL += " IND_OPER,"
                SQL += " IND_EMIT,"
                SQL += " COD_PART,"
                SQL += " COD_MOD,"
                SQL += " COD_SIT"
                SQL += " from	Buffer_C100 WITH (NOLOCK)"
                SQL += " where	CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
                ' Limited to the competence in ANO and MES, which txtCompetencia_ValueChanged
                ' keeps in step with the picker. Because of this, every row loaded carries the
                ' same Ano and Mes.
                SQL += " and Ano = " + Funcoes.aspas(ANO)
                SQL += " and Mes = " + Funcoes.aspas(MES)
                '
                If TipoDocumento <> "<t" Then
                    ' Narrows to the selected model and direction; the other branch keeps every
                    ' model with IND_OPER '0'.
                    SQL += " and COD_MOD = " + Funcoes.aspas(TipoDocumento)
                    SQL += " and IND_OPER = " + Funcoes.aspas(IND_OPER)
                Else
                    SQL += " and IND_OPER = '0'"
                End If
                '
                Dim SQLNFes As String = ""
                ' Same number parsing as in the exit query, applied to NUM_DOC.
                If txtNroNF.Text.Trim.Length <> 0 Then
                    Dim info() As String = txtNroNF.Text.Trim.Split(",")
                    If info.Count = 1 Then
                        SQLNFes += " and NUM_DOC = " + Val(txtNroNF.Text.Trim).ToString
                    Else
                        Dim DetalhamentoNFe As String = ""
                        For i = 0 To info.Count - 1
                            If Val(info(i).Trim) <> 0 Then
                                DetalhamentoNFe += Val(info(i).Trim).ToString + ","
                            End If
                        Next
                        If DetalhamentoNFe.Trim.Length <> 0 Then
                            DetalhamentoNFe = Mid(DetalhamentoNFe, 1, Len(DetalhamentoNFe) - 1)
                            SQLNFes += " and NUM_DOC IN (" & DetalhamentoNFe & ")"
                        End If
                    End If
                End If

                ' Each filter probes RFDNFEEVE for events with the same access key and inbox and
                ' the event codes listed in its branch. The first two filters require that none of
                ' the listed codes exist; the others require at least one of them.
                If cmbFiltro.Text <> "" Then
                    If cmbFiltro.Text = "Filtrar Sem Nenhuma Manifest." Then
                        SQLNFes += " and not exists (select 1 from RFDNFEEVE e where e.ChaveAcessoNfe = Buffer_C100.CHV_NFE and e.CaixaEntrada = Buffer_C100.CaixaEntrada and e.tpEvento in ('210210','210200','210220','210240'))"
                    ElseIf cmbFiltro.Text = "Filtrar Sem Manifestação Definitiva" Then
                        SQLNFes += " and not exists (select 1 from RFDNFEEVE e where e.ChaveAcessoNfe = Buffer_C100.CHV_NFE and e.CaixaEntrada = Buffer_C100.CaixaEntrada and e.tpEvento in ('210200','210220','210240'))"
                    ElseIf cmbFiltro.Text = "Filtrar Manifest. Confirmação" Then
                        SQLNFes += " and exists (select 1 from RFDNFEEVE e where e.ChaveAcessoNfe = Buffer_C100.CHV_NFE and e.CaixaEntrada = Buffer_C100.CaixaEntrada and e.tpEvento in ('210200'))"
                    ElseIf cmbFiltro.Text = "Filtrar Manifest. Ciência" Then
                        SQLNFes += " and exists (select 1 from RFDNFEEVE e where e.ChaveAcessoNfe = Buffer_C100.CHV_NFE and e.CaixaEntrada = Buffer_C100.CaixaEntrada and e.tpEvento in ('210210'))"
                    ElseIf cmbFiltro.Text = "Filtrar Manifest. Desconhecimento" Then
                        SQLNFes += " and exists (select 1 from RFDNFEEVE e where e.ChaveAcessoNfe = Buffer_C100.CHV_NFE and e.CaixaEntrada = Buffer_C100.CaixaEntrada and e.tpEvento in ('210220'))"
                    ElseIf cmbFiltro.Text = "Filtrar Manifest. Não Realizada" Then
                        SQLNFes += " and exists (select 1 from RFDNFEEVE e where e.ChaveAcessoNfe = Buffer_C100.CHV_NFE and e.CaixaEntrada = Buffer_C100.CaixaEntrada and e.tpEvento in ('210240'))"
                    End If
                End If

                If SQLNFes.Trim.Length <> 0 Then
                    SQL += SQLNFes
                End If
                '
                SQL += " group by Ano, Mes, CaixaEntrada, IND_OPER, IND_EMIT, COD_PART, COD_MOD, COD_SIT, SER, NUM_DOC, CHV_NFE"
            End If
            '
            cmd.CommandText = SQL

            Dim ds As New DataSet
            Dim Adaptador As New OleDbDataAdapter
            ' The adapter reuses cmd on the already open DB and fills table 'Tabela', which the
            ' grid binds to through DataMember.
            Adaptador.SelectCommand = cmd
            Adaptador.Fill(ds, "Tabela")
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "Tabela"

            ' The format routines address columns by name, so they run only when the query
            ' produced columns. The exit layout needs AnoExtemp and MesExtemp; the other layout
            ' needs DT_E_S and DT_DOC.
            If DataGridView1.Columns.Count <> 0 Then
                If TipoDocumento = "55" And IND_OPER = "1" Then ''' NFes Saída
                    FormataExtemporaneaDataGridView()
                Else
                    FormataDataGridView()
                End If
            End If

        Catch ex As OleDbException
            ' Errors abort the refresh after a message; Finally still closes DB.
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch EX1 As Exception
            MsgBox(EX1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Layout for Buffer_C100 results. The grid itself is editable, but each column is read-only
    ''' except DT_E_S, so the entry date is the only cell a user can type in. Acao carries the
    ''' pending action: 'A' for update, 'E' for delete, blank for none.
    ''' </summary>
    Private Sub FormataDataGridView()
        '
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            '
            If i = DataGridView1.ColumnCount - 1 Then
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
            '
        Next
        '
        DataGridView1.Columns("Acao").Visible = True
        DataGridView1.Columns("Acao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        '
        DataGridView1.ReadOnly = False
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns(i).ReadOnly = True
        Next
        '
        DataGridView1.Columns("DT_E_S").ReadOnly = False
        '
        DataGridView1.Columns("DT_DOC").HeaderText = "Data Emissão"
        DataGridView1.Columns("DT_E_S").HeaderText = "Data Entrada"
        '

        DataGridView1.DefaultCellStyle.NullValue = ""
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        '
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = True
        DataGridView1.AllowUserToResizeRows = False
        Dim rowstyle As New DataGridViewCellStyle
        rowstyle.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.AlternatingRowsDefaultCellStyle = rowstyle
        ' Full-row multi-selection supplies the SelectedRows that marking, the status-X move and
        ' the entry-date menu act on.
        DataGridView1.MultiSelect = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.RowHeadersVisible = False

    End Sub

    ''' <summary>
    ''' Layout for the exit NFe query. Only AnoExtemp and MesExtemp can be edited, and Acao is
    ''' changed only by CellValidating when one of them is accepted.
    ''' </summary>
    Private Sub FormataExtemporaneaDataGridView()
        '
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            '
            If i = DataGridView1.ColumnCount - 1 Then
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
            '
        Next
        '
        DataGridView1.ReadOnly = False
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns(i).ReadOnly = True
        Next
        '
        DataGridView1.Columns("AnoExtemp").ReadOnly = False
        DataGridView1.Columns("MesExtemp").ReadOnly = False
        '
        DataGridView1.DefaultCellStyle.NullValue = ""
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        '
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = True
        DataGridView1.AllowUserToResizeRows = False
        Dim rowstyle As New DataGridViewCellStyle
        rowstyle.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.AlternatingRowsDefaultCellStyle = rowstyle
        DataGridView1.MultiSelect = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.RowHeadersVisible = False

    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        ' Clear the row error in case the user presses ESC.   
        DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Checks typed cells before they are committed. An entry date must be a date not earlier than
    ''' the emission date. An extemporaneous year or month must form a valid month that is not
    ''' before the emission month and whose competence is open. Accepted values are stored and the
    ''' row is flagged 'A'; rejected ones cancel the edit and show the row error once.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        Dim DT_DOC As String
        Dim DT_E_S As String
        '
        If Not DataGridView1.IsCurrentCellInEditMode Then
            '
        Else
            Dim headerText As String = _
                DataGridView1.Columns(e.ColumnIndex).Name()
            If headerText = "DT_E_S" Then
                DT_DOC = DataGridView1.Rows(e.RowIndex).Cells("DT_DOC").Value.ToString.Trim
                DT_E_S = e.FormattedValue.ToString.Trim
                If Not IsDate(DT_E_S) Then
                    DataGridView1.Rows(e.RowIndex).ErrorText = "Data Entrada Inválida. Entre no formato dd/MM/yyyy"
                    e.Cancel = True
                ElseIf Format(CDate(DT_E_S), "yyyyMMdd") < Format(CDate(DT_DOC), "yyyyMMdd") Then
                    DataGridView1.Rows(e.RowIndex).ErrorText = "Data Entrada Não Pode ser Menor que a Data de Emissão"
                    e.Cancel = True
                Else
                    ' The value is written during validation so the row already holds it, and Acao
                    ' 'A' makes btnSalvar_Click pick the row up.
                    DataGridView1.Rows(e.RowIndex). _
                        Cells(e.ColumnIndex).Value = _
                        e.FormattedValue.ToString()
                    'marcar para atualizar
                    DataGridView1.Rows(e.RowIndex). _
                        Cells("Acao").Value = "A"
                End If
                '
            ElseIf headerText = "AnoExtemp" Or headerText = "MesExtemp" Then
                ' The emission date from the loaded row is the lower bound for the new competence.
                Dim DataEmissao As String = DataGridView1.Rows(e.RowIndex).Cells("DataEmissao").Value.ToString.Trim
                Dim DataCompetencia As String = ""
                Dim ValidaData As Boolean = False
                Dim AnoExtemp As String = ""
                Dim mesExtemp As String = ""
                If headerText = "AnoExtemp" Then
                    AnoExtemp = e.FormattedValue.ToString.Trim
                    mesExtemp = DataGridView1.Rows(e.RowIndex).Cells("MesExtemp").Value.ToString.Trim
                    '
                    DataCompetencia = "01/" + DataGridView1.Rows(e.RowIndex).Cells("MesExtemp").Value.ToString.Trim + "/" + e.FormattedValue.ToString.Trim
                    If Not IsDate(DataCompetencia) Then
                        DataGridView1.Rows(e.RowIndex).ErrorText = "Competência Extemporânea Inválida."
                        e.Cancel = True
                        ' Jumps past the competence status query to the shared message block
                        ' below.
                        GoTo tratamento_msg_validacao
                    End If
                    ' Compared per month: a competence in the emission month passes, and any
                    ' earlier month is rejected.
                    If Format(CDate(DataCompetencia), "yyyyMM") < Format(CDate(DataEmissao), "yyyyMM") Then
                        DataGridView1.Rows(e.RowIndex).ErrorText = "Data Entrada Não Pode ser Menor que a Data Extemporânea."
                        e.Cancel = True
                        GoTo tratamento_msg_validacao
                    End If
                    '
                Else
                    If headerText = "MesExtemp" Then
                        ' Mirror of the year case: the typed month is combined with the year
                        ' already stored in the row.
                        DataCompetencia = "01/" + e.FormattedValue.ToString.Trim + "/" + DataGridView1.Rows(e.RowIndex).Cells("AnoExtemp").Value.ToString.Trim
                        mesExtemp = e.FormattedValue.ToString.Trim
                        AnoExtemp = DataGridView1.Rows(e.RowIndex).Cells("AnoExtemp").Value.ToString.Trim
                        If Not IsDate(DataCompetencia) Then
                            DataGridView1.Rows(e.RowIndex).ErrorText = "Competência Extemporânea Inválida."
                            e.Cancel = True
                            GoTo tratamento_msg_validacao
                        End If
                        If Format(CDate(DataCompetencia), "yyyyMM") < Format(CDate(DataEmissao), "yyyyMM") Then
                            DataGridView1.Rows(e.RowIndex).ErrorText = "Data Entrada Não Pode ser Menor que a Data Extemporânea."
                            e.Cancel = True
                            GoTo tratamento_msg_validacao
                        End If
                    End If
                End If
                '
                Dim Competencia As New TSPEDCompetencia(MySettingsConnectionStringCENTRALIZADOR)
                Dim statusX As String = ""
                Dim statusD As String = ""
                Dim motivoX As String = ""
                Dim motivoD As String = ""
                Competencia.RetornarStatusCompetencia(CaixaEntrada, AnoExtemp, mesExtemp, statusX, statusD, motivoX, motivoD)

                'MOTIVOS: F=Bloqueio parcial; V=Bloqueio Definitivo; Y=Bloqueio por Pendencias
                If statusX <> "A" Or statusD <> "A" Then ' se alguma das competencias estão fechadas...
                    DataGridView1.Rows(e.RowIndex).ErrorText = "Competência " + mesExtemp + "/" + AnoExtemp + " Já Fechada/Encerrada. Nenhum Valor Poderá Ser Calculado"
                    e.Cancel = True
                Else
                    ' Only when the target competence is open is the typed year or month stored
                    ' and the row flagged for re-import.
                    DataGridView1.Rows(e.RowIndex). _
                        Cells(e.ColumnIndex).Value = _
                        e.FormattedValue.ToString()
                    'marcar para atualizar
                    DataGridView1.Rows(e.RowIndex). _
                        Cells("Acao").Value = "A"
                End If
            End If
            '
tratamento_msg_validacao:
            '
            ' If there is an error, raise the error text.
            If DataGridView1.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
                ' Only a cancelled edit shows the text. It appears once in a message box and is
                ' then cleared, so it does not stay on the row while the user corrects the cell.
                If e.Cancel = True Then
                    MsgBox(DataGridView1.Rows(e.RowIndex).ErrorText, MsgBoxStyle.Information, "MENSAGEM")
                    DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
                End If
            Else
                ' With no error, RefreshEdit redraws the editing control with the value just
                ' stored.
                DataGridView1.RefreshEdit()
            End If
            '
        End If
        '
    End Sub

    ''' <summary>
    ''' Applies the pending grid actions. It refuses when the competence is blocked, counts the rows
    ''' by outcome and asks for confirmation. It then writes each row on DB (and DB2 for the
    ''' ticket), rebuilds E111 for the affected competences and reloads.
    ''' MoverParaOStatusXToolStripMenuItem_Click also calls it with Nothing arguments.
    ''' </summary>
    Private Sub btnSalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        Dim SQL As String
        '
        If OperacaoProibida And (MySettingsEstaServidorHistorico = "S" Or Not (TipoDocumento = "55" And IND_OPER = "1")) Then
            MsgBox("Competência Fechada/Encerrada ou Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        '
        Dim CountEdit As Integer = 0
        Dim CountExcluido As Integer = 0
        Dim CountSemAcao As Integer = 0
        '
        For i = 0 To DataGridView1.Rows.Count - 1
            If TipoDocumento = "55" And IND_OPER = "1" Then ''' NFes Saída
                ' An exit invoice flagged 'A' that is already imported will be deleted from its
                ' imported competence and saved again, so that competence must be open. It counts
                ' as both an exclusion and an edit, and one closed competence aborts the whole
                ' save.
                If DataGridView1.Rows(i).Cells("Acao").Value.ToString() = "A" Then
                    If DataGridView1.Rows(i).Cells("DataHoraImpSPED").Value.ToString().Trim() <> "" Then
                        Dim Competencia As New TSPEDCompetencia(MySettingsConnectionStringCENTRALIZADOR)
                        Dim statusX As String = ""
                        Dim statusD As String = ""
                        Dim motivoX As String = ""
                        Dim motivoD As String = ""
                        Competencia.RetornarStatusCompetencia(CaixaEntrada, DataGridView1.Rows(i).Cells("AnoImportado").Value.ToString().Trim(), DataGridView1.Rows(i).Cells("MesImportado").Value.ToString().Trim(), statusX, statusD, motivoX, motivoD)
                        'MOTIVOS: F=Bloqueio parcial; V=Bloqueio Definitivo; Y=Bloqueio por Pendencias
                        If statusX <> "A" Or statusD <> "A" Then ' se alguma das competencias estão fechadas...
                            MsgBox("O documento está Importado para uma Competência já Fechada. Não é possível Excluir.", MsgBoxStyle.Exclamation, "ERRO")
                            Exit Sub
                        End If
                        CountExcluido += 1
                        CountEdit += 1
                    Else
                        CountEdit += 1
                    End If
                End If
            Else
                If DataGridView1.Rows(i).Cells("Acao").Value.ToString().Trim() = "A" Then
                    ' For other types, an 'A' row stays in the competence when its entry date has
                    ' the same MM/yyyy as the picker text; otherwise it counts as a move. For
                    ' example, with the picker on month 03, an entry date moved to month 04 counts
                    ' as a move. This relies on the picker displaying MM/yyyy.
                    If Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "MM/yyyy") = txtCompetencia.Text Then
                        CountEdit += 1
                    Else
                        CountSemAcao += 1
                    End If
                End If
                If DataGridView1.Rows(i).Cells("Acao").Value.ToString().Trim() = "E" Then ''' no update o scripte identifica pelo padrao do parametro passado com vazio...
                    CountExcluido += 1
                End If
            End If
        Next
        '
        Dim Validado As Boolean = False
        '
        If CountEdit + CountExcluido + CountSemAcao = 0 Then ' se não existem registros...
            MsgBox("Não Exite Nenhum Registro Para Salvar", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        '
        Dim Msg2 As String = "ATENÇÃO:"
        Msg2 += vbCrLf + "Deseja Efetivar as Alterações conforme abaixo:" + vbCrLf
        Msg2 += vbCrLf + " -> Qtde Registros a Alterar na Competência: " + CountEdit.ToString
        Msg2 += vbCrLf + " -> Qtde Registros a Excluir da Competência: " + CountExcluido.ToString
        Msg2 += vbCrLf + " -> Qtde Registros a Mover desta Competência: " + CountSemAcao.ToString + vbCrLf
        Msg2 += vbCrLf + "CONFIRMA ?"
        ' Called from "Mover para o Status X" (sender Nothing) the notes are already in status X,
        ' so the summary is only shown there.
        If MsgBox(Msg2, MsgBoxStyle.Exclamation + If(sender Is Nothing, MsgBoxStyle.OkOnly, MsgBoxStyle.YesNo), "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If
        Validado = False
        '
        SQL = ""
        '
        Try
            ' Both connections stay open for the whole loop and are closed in Finally; DB2 serves
            ' only the ticket update.
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            If DB2.State = ConnectionState.Closed Then
                DB2.Open()
            End If
            '
            For i = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(i).Cells("Acao").Value.ToString().Trim() = "A" Then ''' update
                    If TipoDocumento = "2D" Then ''' Registros 2D-ECFs
                    ElseIf TipoDocumento = "59" Then
                    ElseIf TipoDocumento = "55" And IND_OPER = "1" Then ''' NFes Saída
                        ' An imported invoice is first removed from the competence it sits in,
                        ' using the grid's AnoImportado and MesImportado, with the emitter CNPJ
                        ' passed as COD_PART.
                        If DataGridView1.Rows(i).Cells("DataHoraImpSPED").Value.ToString() <> "" Then
                            SQL = "exec PrTurboSPEDExcluirDOC "
                            SQL += " @CaixaEntrada = " + Funcoes.aspas(CaixaEntrada) + ","
                            SQL += " @Ano           = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("AnoImportado").Value.ToString().Trim) + ","
                            SQL += " @Mes           = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("MesImportado").Value.ToString().Trim) + ","
                            SQL += " @IND_OPER      = " + Funcoes.aspas(IND_OPER) + ","
                            SQL += " @IND_EMIT      = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("IND_EMIT").Value.ToString().Trim) + ","
                            SQL += " @COD_PART      = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("CNPJCPFEmitente").Value.ToString().Trim) + ","
                            SQL += " @COD_MOD       = " + Funcoes.aspas(TipoDocumento) + ","
                            SQL += " @SER           = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("Serie").Value.ToString().Trim) + ","
                            SQL += " @NUM_DOC       = " + Val(DataGridView1.Rows(i).Cells("Numero").Value.ToString().Trim).ToString() + ","
                            SQL += " @ChaveAcessoDOC = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("ChaveAcessoNFE").Value.ToString().Trim) + ","
                            SQL += " @UsuarioImpSPED = " + Funcoes.aspas(MySettingsUsuarioLogin)
                            '
                            cmd.CommandText = SQL
                            cmd.ExecuteNonQuery()
                        End If
                        '
                        Dim COD_PART As String = ""
                        Dim SER As String = ""
                        Dim NUM_DOC As String = ""
                        Dim IND_EMIT As String = ""
                        ' PrTurboSPEDSalvarDOC is called with Extemporanea 'S' and the row's
                        ' AnoExtemp and MesExtemp. Its first result row supplies the key that
                        ' PrTurboSPEDValidarDOC needs. If no row comes back, the four values stay
                        ' empty and Val(NUM_DOC) sends 0.
                        SQL = "Exec PrTurboSPEDSalvarDOC "
                        SQL += "@CaixaEntrada = " + Funcoes.aspas(CaixaEntrada) + ","
                        SQL += "@Ano = " + Val(ANO).ToString + ","  ''' não tem efeito no script, serve apenas para iniciar a sessão quando ela não existir, por causa do trace que utiliza ano e mês
                        SQL += "@Mes = " + Val(MES).ToString + ","
                        SQL += "@IND_OPER = " + Funcoes.aspas(IND_OPER) + ","
                        SQL += "@COD_MOD = " + Funcoes.aspas(TipoDocumento) + ","
                        SQL += "@CNPJCPFEmitente = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("CNPJCPFEmitente").Value.ToString().Trim) + ","
                        SQL += "@Serie = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("Serie").Value.ToString().Trim) + ","
                        SQL += "@Numero = " + Val(DataGridView1.Rows(i).Cells("Numero").Value.ToString().Trim).ToString + ","
                        SQL += "@UsuarioImpSPED = " + Funcoes.aspas(MySettingsUsuarioLogin) + ","
                        SQL += "@Extemporanea = 'S',"
                        SQL += "@AnoExtemp = " + Val(DataGridView1.Rows(i).Cells("AnoExtemp").Value.ToString().Trim).ToString + ","
                        SQL += "@MesExtemp = " + Val(DataGridView1.Rows(i).Cells("MesExtemp").Value.ToString().Trim).ToString
                        Try
                            ' The procedures get 600 seconds instead of the 120 set in Form_Load.
                            cmd.CommandTimeout = 600
                            cmd.CommandText = SQL
                            RS = cmd.ExecuteReader()
                            If RS.Read() Then
                                COD_PART = RS.Item("COD_PART").ToString().Trim
                                SER = RS.Item("SER").ToString().Trim
                                NUM_DOC = RS.Item("NUM_DOC").ToString().Trim
                                IND_EMIT = RS.Item("IND_EMIT").ToString().Trim
                            End If
                            ' The reader must be closed before cmd can run ValidarDOC on the same
                            ' connection.
                            RS.Close()
                            '
                            Try
                                SQL = "Exec PrTurboSPEDValidarDOC "
                                SQL += "@CaixaEntrada = " + Funcoes.aspas(CaixaEntrada) + ","
                                SQL += "@Ano = " + Val(DataGridView1.Rows(i).Cells("AnoExtemp").Value.ToString().Trim).ToString + ","  ''' não tem efeito no script, serve apenas para iniciar a sessão quando ela não existir, por causa do trace que utiliza ano e mês
                                SQL += "@Mes = " + Val(DataGridView1.Rows(i).Cells("MesExtemp").Value.ToString().Trim).ToString + ","
                                SQL += "@IND_OPER = " + Funcoes.aspas(IND_OPER) + ","
                                SQL += "@COD_MOD = " + Funcoes.aspas(TipoDocumento) + ","
                                SQL += "@IND_EMIT = " + Funcoes.aspas(IND_EMIT) + ","
                                SQL += "@COD_PART = " + Funcoes.aspas(COD_PART) + ","
                                SQL += "@SER = " + Funcoes.aspas(SER) + ","
                                SQL += "@NUM_DOC = " + Val(NUM_DOC).ToString + ","
                                SQL += "@Origem  = 'I'"
                                cmd.CommandTimeout = 600
                                cmd.CommandText = SQL
                                cmd.ExecuteNonQuery()

                            Catch ex3 As Exception
                                ' Errors are rethrown with the procedure name and SQL text. A
                                ' ValidarDOC error is caught once more by the enclosing Catch and
                                ' gets the SalvarDOC prefix in front of its own message.
                                Throw New Exception("Erro na PrTurboSPEDValidarDOC: " & ex3.Message + " - " + SQL)
                            End Try

                        Catch ex2 As Exception
                            Throw New Exception("Erro na PrTurboSPEDSalvarDOC: " & ex2.Message + " - " + SQL)
                        End Try
                        Validado = True
                    Else
                        ' Writes the entry date back to Buffer_C100. When its MM/yyyy differs from
                        ' the picker, Ano and Mes also move to that month. An audit note with the
                        ' user and time is appended to ColecaoErros.
                        SQL = "update Buffer_C100 set "
                        SQL += "DT_E_S = " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "yyyy/MM/dd")) + ","
                        If Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "MM/yyyy") <> txtCompetencia.Text Then ''' muda para um novo Ano/Mes
                            SQL += "Ano = " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "yyyy")) + ","
                            SQL += "Mes = " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "MM")) + ","
                        End If
                        SQL += "ColecaoErros = rtrim(ColecaoErros) + " + Funcoes.aspas(" // editado DT_E_S por: " + MySettingsUsuarioLogin + " em: " + Format(Now, "dd/MM/yyyy HH:mm"))
                        ' The where clause uses the key as loaded into the grid, including the old
                        ' ANO and MES, so the document is found even when this statement moves it.
                        SQL += " where CaixaEntrada = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("CaixaEntrada").Value.ToString().Trim)
                        SQL += " and ANO = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("ANO").Value.ToString().Trim)
                        SQL += " and MES = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("MES").Value.ToString().Trim)
                        SQL += " and IND_OPER = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("IND_OPER").Value.ToString().Trim)
                        SQL += " and IND_EMIT = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("IND_EMIT").Value.ToString().Trim)
                        SQL += " and COD_PART = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("COD_PART").Value.ToString().Trim)
                        SQL += " and COD_MOD = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("COD_MOD").Value.ToString().Trim)
                        SQL += " and SER = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("Serie").Value.ToString().Trim)
                        SQL += " and NUM_DOC = " + Val(DataGridView1.Rows(i).Cells("Numero").Value.ToString().Trim).ToString()
                        '
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                        ''
                        SQL = "update Buffer_C100_Erros set "
                        SQL += "Ano = " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "yyyy")) + ","
                        SQL += "Mes = " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "MM"))
                        SQL += " where CaixaEntrada = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("CaixaEntrada").Value.ToString().Trim)
                        SQL += " and ANO = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("ANO").Value.ToString().Trim)
                        SQL += " and MES = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("MES").Value.ToString().Trim)
                        SQL += " and IND_OPER = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("IND_OPER").Value.ToString().Trim)
                        SQL += " and IND_EMIT = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("IND_EMIT").Value.ToString().Trim)
                        SQL += " and COD_PART = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("COD_PART").Value.ToString().Trim)
                        SQL += " and COD_MOD = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("COD_MOD").Value.ToString().Trim)
                        SQL += " and SER = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("Serie").Value.ToString().Trim)
                        SQL += " and NUM_DOC = " + Val(DataGridView1.Rows(i).Cells("Numero").Value.ToString().Trim).ToString()
                        '
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                        ''
                        SQL = "update E113 set "
                        SQL += "Ano = " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "yyyy")) + ","
                        SQL += "Mes = " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "MM"))
                        SQL += " where CaixaEntrada = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("CaixaEntrada").Value.ToString().Trim)
                        SQL += " and ANO = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("ANO").Value.ToString().Trim)
                        SQL += " and MES = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("MES").Value.ToString().Trim)
                        SQL += " and IND_OPER = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("IND_OPER").Value.ToString().Trim)
                        SQL += " and COD_PART = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("COD_PART").Value.ToString().Trim)
                        SQL += " and COD_MOD = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("COD_MOD").Value.ToString().Trim)
                        SQL += " and SER = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("Serie").Value.ToString().Trim)
                        SQL += " and NUM_DOC = " + Val(DataGridView1.Rows(i).Cells("Numero").Value.ToString().Trim).ToString()
                        '
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                        ''

                        SQL = "update C197 set "
                        SQL += "Ano = " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "yyyy")) + ","
                        SQL += "Mes = " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "MM"))
                        SQL += " where CaixaEntrada = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("CaixaEntrada").Value.ToString().Trim)
                        SQL += " and ANO = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("ANO").Value.ToString().Trim)
                        SQL += " and MES = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("MES").Value.ToString().Trim)
                        SQL += " and IND_OPER = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("IND_OPER").Value.ToString().Trim)
                        SQL += " and IND_EMIT = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("IND_EMIT").Value.ToString().Trim)
                        SQL += " and COD_PART = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("COD_PART").Value.ToString().Trim)
                        SQL += " and COD_MOD = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("COD_MOD").Value.ToString().Trim)
                        SQL += " and SER = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("Serie").Value.ToString().Trim)
                        SQL += " and NUM_DOC = " + Val(DataGridView1.Rows(i).Cells("Numero").Value.ToString().Trim).ToString()
                        '
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                        ''
                        SQL = "update C195 set "
                        SQL += "Ano = " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "yyyy")) + ","
                        SQL += "Mes = " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "MM"))
                        SQL += " where CaixaEntrada = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("CaixaEntrada").Value.ToString().Trim)
                        SQL += " and ANO = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("ANO").Value.ToString().Trim)
                        SQL += " and MES = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("MES").Value.ToString().Trim)
                        SQL += " and IND_OPER = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("IND_OPER").Value.ToString().Trim)
                        SQL += " and IND_EMIT = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("IND_EMIT").Value.ToString().Trim)
                        SQL += " and COD_PART = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("COD_PART").Value.ToString().Trim)
                        SQL += " and COD_MOD = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("COD_MOD").Value.ToString().Trim)
                        SQL += " and SER = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("Serie").Value.ToString().Trim)
                        SQL += " and NUM_DOC = " + Val(DataGridView1.Rows(i).Cells("Numero").Value.ToString().Trim).ToString()
                        '
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                        ''
                        If TipoDocumento <> "66" And TipoDocumento <> "62" Then
                            SQL = "update TORROREXNota1 set "
                            SQL += "DataEntradaSaidaApuracao = " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "yyyy/MM/dd"))
                            SQL += ",DataEntradaSaida= " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "yyyy/MM/dd"))
                            SQL += " where CaixaEntrada = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("CaixaEntrada").Value.ToString().Trim)
                            SQL += " and CNPJCPFEmitente = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("Emitente").Value.ToString().Trim)
                            SQL += " and Serie = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("Serie").Value.ToString().Trim)
                            SQL += " and Numero = " + Val(DataGridView1.Rows(i).Cells("Numero").Value.ToString().Trim).ToString()
                            '
                            cmd.CommandText = SQL
                            cmd.ExecuteNonQuery()
                        End If
                        ''
                        SQL = "update TORROREXTurboSpedTicket set "
                        SQL += "DataMovimento = " + Funcoes.aspas(Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "yyyy/MM/dd"))
                        SQL += " where CaixaEntrada = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("CaixaEntrada").Value.ToString().Trim)
                        SQL += " and ChaveAcessoDOC = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("CHV_NFE").Value.ToString().Trim)
                        '
                        cmd2.CommandText = SQL
                        cmd2.ExecuteNonQuery()
                        ' REORGANIZACAO DE MENSAL PARA ALERRAR ANOMES CORRETOS
                        ANONOVO = Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "yyyy")
                        MESNOVO = Format(CDate(DataGridView1.Rows(i).Cells("DT_E_S").Value.ToString()), "MM")
                        Validado = True
                    End If
                End If
                ' Rows flagged 'E' are deleted through PrTurboSPEDExcluirDOC with their loaded
                ' key. EnviarStatusX 'S' is passed only in this call, not in the exit NFe
                ' re-import.
                If DataGridView1.Rows(i).Cells("Acao").Value.ToString().Trim() = "E" Then ''' delete

                    SQL = "exec PrTurboSPEDExcluirDOC "
                    SQL += " @CaixaEntrada = " + Funcoes.aspas(CaixaEntrada) + ","
                    SQL += " @Ano           = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("Ano").Value.ToString().Trim) + ","
                    SQL += " @Mes           = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("Mes").Value.ToString().Trim) + ","
                    SQL += " @IND_OPER      = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("IND_OPER").Value.ToString().Trim) + ","
                    SQL += " @IND_EMIT      = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("IND_EMIT").Value.ToString().Trim) + ","
                    SQL += " @COD_PART      = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("COD_PART").Value.ToString().Trim) + ","
                    SQL += " @COD_MOD       = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("COD_MOD").Value.ToString().Trim) + ","
                    SQL += " @SER           = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("Serie").Value.ToString().Trim) + ","
                    SQL += " @NUM_DOC       = " + Val(DataGridView1.Rows(i).Cells("Numero").Value.ToString().Trim).ToString() + ","
                    SQL += " @ChaveAcessoDOC = " + Funcoes.aspas(DataGridView1.Rows(i).Cells("CHV_NFE").Value.ToString().Trim) + ","
                    SQL += " @UsuarioImpSPED = " + Funcoes.aspas(MySettingsUsuarioLogin) + ","
                    SQL += " @EnviarStatusX = 'S'"
                    '
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                    '
                    Validado = True
                    '
                End If
            Next
            '
            If Validado Then
                '------------------------------------
                ''' updates na tabela de apuração para reconstituição de Valores
                Dim ApuracaoE111 As New E111(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)
                ApuracaoE111.ANO = ANO
                ApuracaoE111.MES = MES
                ApuracaoE111.ReconstituiRegistroE111Geral()
                If ANONOVO.Length > 0 And MESNOVO.Length > 0 Then ' reconstituir as duas competencias se mudaram a data e foi alterada apenas um
                    ApuracaoE111.ANO = ANONOVO
                    ApuracaoE111.MES = MESNOVO
                    ApuracaoE111.ReconstituiRegistroE111Geral()
                End If
                '------------------------------------
            End If
            ''''''''''''''
            MsgBox("Registros Alterados Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
            ' Reloading shows moved and deleted rows gone and resets every Acao flag.
            btnRefresh_Click(sender, e)
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch EX1 As Exception
            MsgBox(EX1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
            If DB2.State = ConnectionState.Open Then
                DB2.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Runs whenever the picker changes. It recomputes ANO and MES, clears the day range so
    ''' DefineRangeDatas fills a whole month again, and recomputes OperacaoProibida. A competence
    ''' with either status other than 'A', or a historical server, sets the flag and shows a
    ''' warning.
    ''' </summary>
    Private Sub txtCompetencia_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompetencia.ValueChanged
        '
        MES = Format(txtCompetencia.Value.Month, "00")
        ANO = Format(txtCompetencia.Value.Year, "0000")
        txtDe.Text = ""
        txtAte.Text = ""
        ' Reset first, so moving from a closed competence back to an open one clears the block.
        OperacaoProibida = False
        '
        Dim Competencia As New TSPEDCompetencia(MySettingsConnectionStringCENTRALIZADOR)
        Dim statusX As String = ""
        Dim statusD As String = ""
        Dim motivoX As String = ""
        Dim motivoD As String = ""
        Competencia.RetornarStatusCompetencia(CaixaEntrada, ANO, MES, statusX, statusD, motivoX, motivoD)
        'MOTIVOS: F=Bloqueio parcial; V=Bloqueio Definitivo; Y=Bloqueio por Pendencias
        If statusX <> "A" Or statusD <> "A" Then ' se alguma das competencias estão fechadas...
            OperacaoProibida = True
            MsgBox("Competência " + txtCompetencia.Text + " Já Fechada/Encerrada. Nenhum Valor Poderá Ser Calculado", MsgBoxStyle.Exclamation, "MENSAGEM")
        End If
        '
        If MySettingsEstaServidorHistorico = "S" Then
            OperacaoProibida = True
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
        End If
        '
    End Sub

    ''' <summary>
    ''' Handles both buttons and tells them apart by sender. The selected rows get 'E' (mark for
    ''' deletion) or blank (unmark), while rows holding an unsaved date change keep their 'A'.
    ''' </summary>
    Private Sub btnMarcarExclusao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMarcarExclusao.Click, btnDesmarcarExclusao.Click
        '
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Não Existem Documentos Selecionados para a Ação", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        '
        MsgBox("ATENÇÃO:" + vbCrLf + vbCrLf + "Os Registros que tiveram a Data de Entrada Alteradas e ainda Não Salvas, serão Ignorados", vbExclamation + vbOKOnly, "MENSAGEM")
        '
        Dim Acoes = ""
        ' sender is an Object, so .name is resolved late-bound at run time to the clicked button's
        ' Name.
        If sender.name = "btnMarcarExclusao" Then
            Acoes = "E"
        ElseIf sender.name = "btnDesmarcarExclusao" Then
            Acoes = ""
        End If
        If MsgBox("Confirma a Ação de " & IIf(Acoes = "E", "Marcar", "Desmarcar") & " os Documentos Selecionados ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If
        '
        For i = 0 To DataGridView1.SelectedRows.Count - 1
            ' Rows flagged 'A' are skipped so their pending date change is not overwritten, as the
            ' warning above says.
            If DataGridView1.SelectedRows.Item(i).Cells("Acao").Value.ToString().Trim() = "A" Then
            Else
                DataGridView1.SelectedRows.Item(i).Cells("Acao").Value = Acoes
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns the day boxes into full dd/MM/yyyy bounds within the picker's month. When both boxes
    ''' are empty it fills them with the whole month. For month 02 of a leap year, '01/02/yyyy' plus
    ''' one month minus one day lands on day 29, so txtAte shows '29'.
    ''' </summary>
    Private Sub DefineRangeDatas(ByRef DataInicio As String, ByRef DataFinal As String)
        Dim DiaInicio As String
        DataInicio = ""
        DataFinal = ""
        If txtDe.Text.Trim().Length = 0 And txtAte.Text.Trim.Length = 0 Then
            txtDe.Text = "01"
            txtAte.Text = CStr(CDate(txtDe.Text + "/" + Format(txtCompetencia.Value, "MM/yyyy")).AddMonths(1).AddDays(-1).Day)
        End If
        DiaInicio = "01"
        ' With only txtDe filled the range is that single day; with only txtAte filled the range
        ' starts on day 01.
        If txtDe.Text.Trim().Length <> 0 Then
            DiaInicio = txtDe.Text.Trim()
        End If
        DataInicio = DiaInicio + "/" + Format(txtCompetencia.Value, "MM/yyyy")
        If txtAte.Text.Trim().Length <> 0 Then
            DataFinal = txtAte.Text + "/" + Format(txtCompetencia.Value, "MM/yyyy")
        Else
            DataFinal = DataInicio
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected Buffer_C100 documents to status 'X' in RFDNFE with a logged reason, which
    ''' keeps them out of SPED, and marks them 'E'. It then calls btnSalvar_Click so they are
    ''' deleted from the competence, and reloads. It requires a non-historical server, the
    ''' permission flag and an open competence.
    ''' </summary>
    Private Sub MoverParaOStatusXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoverParaOStatusXToolStripMenuItem.Click

        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If MySettingsTrocarStatusNFE <> "S" Then
            MsgBox("Seu Usuário Deve Ter Permissão de 'Trocar Status da NFE' para Executar Esta Funcionalidade", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Nenhuma Nota Fiscal Selecionada Para Ser Marcada Para Re-Importação pelo SPED", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        Dim competencia As New TSPEDCompetencia(MySettingsConnectionStringCENTRALIZADOR)
        Dim statusX As String = ""
        Dim statusD As String = ""
        Dim motivoX As String = ""
        Dim motivoD As String = ""
        ' Only the first selected row's Ano and Mes are checked. The Buffer_C100 query loads a
        ' single Ano and Mes, so every row in the grid shares them.
        competencia.RetornarStatusCompetencia(Me.CaixaEntrada, DataGridView1.SelectedRows(0).Cells("Ano").Value.ToString().Trim(), DataGridView1.SelectedRows(0).Cells("Mes").Value.ToString().Trim(), statusX, statusD, motivoX, motivoD)
        'MOTIVOS: F=Bloqueio parcial; V=Bloqueio Definitivo; Y=Bloqueio por Pendencias
        If statusX <> "A" Or statusD <> "A" Then ' se alguma das competencias estão fechadas...
            MsgBox("O documento está Importado para uma Competência já Fechada. Não é possível Excluir.", MsgBoxStyle.Exclamation, "ERRO")
            Exit Sub
        End If

        Dim Motivo As String = ""
        ' InputBox returns '' on Cancel, and an empty reason is accepted. Only a reason longer
        ' than 100 characters after trimming stops the move.
        Motivo = InputBox("Entre com o Motivo (max. 100 caracteres)", "MOTIVO")
        If Motivo.Trim().Length > 100 Then
            MsgBox("Motivo tem " & Motivo.Trim().Length & " e não pode ultrapassar a 100 caracteres", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim Confirmacao As String = ""
        Dim Mensagens As String = ""
        '
        Mensagens += "Registros Foram Enviados Com Sucesso!"

        '
        Confirmacao += "Deseja Marcar as Notas Fiscais Selecionadas para Serem Movidas para o Status 'X-Impedidas para o SPED' ?"
        Confirmacao += vbCrLf + vbCrLf + "IMPORTANTE: Estas Notas serão movidas impedindo que as mesmas sejam Enviadas para o SPED ou marcadas para Importação."
        '
        Confirmacao += vbCrLf + "Se a nota ja estiver importada no SPED, elas serão excluídas!"

        If MsgBox(Confirmacao + vbCrLf + vbCrLf + "Confirma?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If
        '
        Dim DB As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim SQL As String
        DB.ConnectionString = MySettingsConnectionStringCENTRALIZADOR
        cmd.Connection = DB
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            '
            For i = 0 To DataGridView1.SelectedRows.Count - 1
                '
                SQL = "update RFDNFE set "
                SQL += "Status = 'X', "
                ' '?' is an OleDb positional placeholder. The single parameter added below fills
                ' it by position; its name is not used for matching.
                SQL += "LogObs = ?"

                SQL += " where CaixaEntrada = " + Funcoes.aspas(Me.CaixaEntrada)
                SQL += " and CNPJCPFEmitente = " + Funcoes.aspas(DataGridView1.SelectedRows.Item(i).Cells("Emitente").Value.ToString().Trim)
                SQL += " and Serie = " + Funcoes.aspas(DataGridView1.SelectedRows.Item(i).Cells("Serie").Value.ToString().Trim)
                SQL += " and Numero = " + Val(DataGridView1.SelectedRows.Item(i).Cells("Numero").Value.ToString().Trim).ToString()
                SQL += " and ChaveAcessoNFE = " + Funcoes.aspas(DataGridView1.SelectedRows.Item(i).Cells("CHV_NFE").Value.ToString().Trim)
                '
                cmd.CommandText = SQL
                ' Cleared on each pass because this command is reused for every selected row.
                cmd.Parameters.Clear()
                ' The log text records the old and new status, the user, the time and the reason.
                cmd.Parameters.AddWithValue("@LogObs", "Movido do Status [4] p/ [X] - " + MySettingsUsuarioLogin + " - " + Format(Now, "dd/MM/yyyy HH:mm") + " (" + Motivo + ")")
                cmd.ExecuteNonQuery()
                ' The 'E' flag makes the save that follows delete these documents through
                ' PrTurboSPEDExcluirDOC, the only path that passes EnviarStatusX 'S'.
                DataGridView1.SelectedRows.Item(i).Cells("Acao").Value = "E"
                '
            Next
            ''''''''''''''
            MsgBox(Mensagens, MsgBoxStyle.Information, "MENSAGEM")
            ' With a Nothing sender, btnSalvar_Click shows its summary with OK only, so the
            ' deletion runs without a second Yes/No.
            btnSalvar_Click(Nothing, Nothing)
            btnRefresh_Click(sender, e)
        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch ex1 As Exception
            MsgBox(ex1.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets one typed entry date on every selected row and flags each for update. The date must be
    ''' valid and not earlier than any selected row's emission date.
    ''' </summary>
    Private Sub mnuAlteraDataEntrada_Click(sender As Object, e As EventArgs) Handles mnuAlteraDataEntrada.Click
        Dim data As String
        Dim i As Integer

        Try
            ' Verifica se o grid possui linhas.
            If DataGridView1.Rows.Count = 0 Then
                MsgBox("Não existem linhas a serem editadas!", vbInformation + vbOKOnly, "ATENÇÃO")
                Exit Sub
            End If

            ' Verifica se alguma linha está selecionada.
            If DataGridView1.SelectedRows.Count = 0 Then
                MsgBox("Selecione pelo menos uma linha para editar.", vbInformation + vbOKOnly, "ATENÇÃO")
                Exit Sub
            End If

            ' Solicita a data ao usuário.
            Do
                ' Repeats until a valid date is typed. An empty answer, which InputBox also
                ' returns on Cancel, leaves without changes.
                data = InputBox("Formato dd/MM/aaaa", "Entre com a data a ser preenchida:")

                ' Se a pessoa tiver apertado cancelar..
                If data.Trim.Length = 0 Then Exit Sub

                If IsDate(data) Then
                    Exit Do
                Else
                    MsgBox("Data inválida! Entre no formato dd/MM/aaaa.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                End If
            Loop

            ' All selected rows are checked before any is changed, so a single row with a later
            ' emission date leaves the whole selection untouched.
            For i = 0 To DataGridView1.SelectedRows.Count - 1
                If Format(CDate(data), "yyyyMMdd") < Format(CDate(DataGridView1.SelectedRows.Item(i).Cells("DT_DOC").Value.ToString()), "yyyyMMdd") Then
                    MsgBox("Data Entrada Não Pode ser Menor que a Data de Emissão", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                    Exit Sub
                End If
            Next

            For i = 0 To DataGridView1.SelectedRows.Count - 1
                ' Values set in code do not pass through CellValidating. The month of this date is
                ' next compared with the picker in btnSalvar_Click, and the 'A' flag replaces any
                ' 'E' mark on the row.
                DataGridView1.SelectedRows.Item(i).Cells("DT_E_S").Value = data
                DataGridView1.SelectedRows.Item(i).Cells("Acao").Value = "A"
            Next


        Catch ex As Exception
            ' Any error, such as an unreadable DT_DOC, ends here with a message; rows already
            ' changed in the loop keep their new values.
            MsgBox("Ocorreu um erro: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ATENÇÃO")
        End Try
    End Sub

End Class

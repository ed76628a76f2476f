' Drives the monthly fuel stock book (LMC) workflow for one taxpayer: the user picks a competence
' month, validates it, generates the book, imports a text file and prints a report. Validation,
' generation and import go through LMC2, which is built anew for each action from the connection
' string, CaixaEntrada and the month's four-digit year and two-digit month. LimpaTela locks every
' action; a clean validation or the confirmation checkbox enables Gerar; and only a successful
' generation, or a refresh of a month already generated, enables printing. Printing reads R1300,
' R1310, C171 and R1320 rows directly through OleDb and passes a GDFE_LMC table to the rptLMC
' report.
Imports MideFen
Imports System.Data.OleDb

Public Class frmRFDMonitorLMC_2

    ''' <summary>
    ''' Shared helper instance. It provides INIRead and INIWrite for the RFD.INI handoff, and MyVal,
    ''' which every numeric sum in the print routine uses to turn stored or formatted text back into
    ''' numbers.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Taxpayer key for every LMC2 instance and for the first positional parameter of each print
    ''' query. It is also the Identificacao used to look up the report header, where it is printed
    ''' as the CNPJ. It starts empty, and no code in this form assigns it.
    ''' </summary>
    Public CaixaEntrada As String = ""
    ''' <summary>
    ''' Passed unchanged to ProcessaImportacaoTXTdoPVA. No code in this form assigns it.
    ''' </summary>
    Public TSPED As String = ""
    ''' <summary>
    ''' Used only as the third connection string for DadosSPED when a confirmed generation is
    ''' logged. The import path passes ConnectionStringDB in that position instead of this field.
    ''' </summary>
    Public MySettingsConnectionStringSPED As String = ""

    ''' <summary>
    ''' Runs on every activation, not just the first. A non-empty MALOTE/CompetenciaVindaMalote
    ''' value in RFD.INI, in the application base directory, is taken as a month to open and refresh
    ''' automatically.
    ''' </summary>
    Private Sub frmRFDMonitorLMC_2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim wIniFile As String
        wIniFile = System.AppDomain.CurrentDomain.BaseDirectory & "RFD.INI"
        Dim wCompetencia As String = Funcoes.INIRead(wIniFile, "MALOTE", "CompetenciaVindaMalote", "")
        ' Both INI keys are blanked before the refresh, so a later activation does not repeat the
        ' automatic run. Setting txtCompetencia.Value first also fires ValueChanged when the month
        ' differs, which clears the screen and updates lblSituacao.
        If wCompetencia.Trim.Length <> 0 Then
            txtCompetencia.Value = CDate(wCompetencia)
            Funcoes.INIWrite(wIniFile, "MALOTE", "CompetenciaVindaMalote", "")
            Funcoes.INIWrite(wIniFile, "MALOTE", "TipoDOC", "")
            ' The sender here is the form, whose Name is not btnValidar. btnValidar_Click
            ' therefore skips its question and takes the refresh path: it checks Verifica1300 and,
            ' if the month is already generated, enables printing.
            btnValidar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Defaults the competence to the first day of the current month and locks the generate and
    ''' print controls until a validation or refresh unlocks them.
    ''' </summary>
    Private Sub frmNFE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds a day/month/year string, e.g. month 3 gives 01/03/ followed by the year, which
        ' becomes the picker's date value. Only the year and month of this value are used by the
        ' rest of the form.
        txtCompetencia.Value = "01/" & Format(Val(Now.Month), "00") & "/" & Now.Year
        lblSeparador.Text = ""
        btnGerar.Enabled = False
        btnImprimir.Enabled = False

        grmImprimir.Enabled = False
        lblStatus.Text = ""

    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Generates the LMC for the selected month through LMC2.GerarLMC. It is called by its own
    ''' button, with a confirmation question, and by btnImportar_Click, where the sender's name
    ''' differs and the question is skipped.
    ''' </summary>
    Private Sub btnGerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGerar.Click
        ' Print controls are locked first, so a failed or cancelled generation leaves nothing
        ' printable from an earlier run.
        btnImprimir.Enabled = False
        grmImprimir.Enabled = False

        ' sender.name is resolved at run time; any sender whose Name is not btnGerar skips the
        ' confirmation.
        If sender.name = "btnGerar" Then
            If MsgBox("Deseja Calcular o LMC da Competência Selecionada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Year and month are passed as fixed-width text, e.g. month 3 becomes 03. The print
        ' queries use the same formatting for their ANO and MES parameters.
        Dim wLMC As New LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, Format(txtCompetencia.Value.Year, "0000"), Format(txtCompetencia.Value.Month, "00"))
        ' On failure, Gerar stays enabled and printing stays locked.
        If wLMC.GerarLMC(My.Settings.ConnectionStringDB) = False Then
            MsgBox("Dados Não Foram Gerados!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        Dim wMsg As String
        Dim wSPED As DadosSPED

        ' Code in this form enables the checkbox only when validation found pending Bicos, Tanques
        ' or TanquesItens entries. A ticked box therefore means generation went ahead despite
        ' them, and that is written to the operations log with module LMC and type I.
        If chkConfirmo.Checked Then
            wMsg = "CONFIRMANDO INFORMAÇÕES LMC ANO:" & Format(txtCompetencia.Value.Year, "0000") & " MES:" & Format(txtCompetencia.Value.Month, "00")
            wSPED = New DadosSPED(My.Settings.ConnectionStringDB, My.Settings.ConnectionStringDB2, MySettingsConnectionStringSPED, CaixaEntrada)
            wSPED.LEVAR_GravaLogOperacoes(Now, My.Settings.UsuarioLogin, "LMC", "I", wMsg)
        End If

        MsgBox("Dados Gerados Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")

        ' Generation succeeded, so printing is unlocked. The day range defaults to the first and
        ' last days in the validation grid.
        btnImprimir.Enabled = True
        grmImprimir.Enabled = True

        ' The Data column exists only after a validation or refresh has bound
        ' TabelaRetornoValidacao. Without it, the day fields stay disabled and blank as LimpaTela
        ' left them.
        If DataGridView1.Columns.Contains("Data") Then
            txtDiaDe.Enabled = True
            txtDiaAte.Enabled = True
            ' Cell values are read as text and parsed with CDate, then the day is zero-padded,
            ' e.g. day 5 becomes 05.
            txtDiaDe.Text = Format(CDate(DataGridView1.Rows(0).Cells("Data").Value.ToString.Trim).Day, "00")
            txtDiaAte.Text = Format(CDate(DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Data").Value.ToString.Trim).Day, "00")
        End If


    End Sub

    ''' <summary>
    ''' Shared by the Validar and Refresh buttons, and called directly from Activated and
    ''' btnImportar_Click. Validar, after a Yes, calls ValidarLMC in mode V and may unlock
    ''' generation. Any other sender only checks whether R1300 data already exists for the month,
    ''' uses mode R or an empty mode, and may unlock printing.
    ''' </summary>
    Private Sub btnValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidar.Click, btnRefresh.Click

        ' Disabled before the question, so answering No also leaves the confirmation checkbox
        ' locked.
        chkConfirmo.Enabled = False

        If sender.name = "btnValidar" Then
            If MsgBox("Deseja Validar a Competência Selecionada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Clears the previous result and locks all action controls before any new data is loaded.
        LimpaTela()

        Dim wLMC As New LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, Format(txtCompetencia.Value.Year, "0000"), Format(txtCompetencia.Value.Month, "00"))
        Dim wExecutar As String = ""

        If sender.name = "btnValidar" Then
            wExecutar = "V"
        Else
            ' Verifica1300 sets both the mode passed to ValidarLMC and the lblSituacao text. That
            ' text is compared again further down to decide whether printing is allowed, so the
            ' two literals must stay identical.
            If wLMC.Verifica1300 Then
                wExecutar = "R"
                lblSituacao.Text = "L.M.C já Gerado."
            Else
                wExecutar = ""
                lblSituacao.Text = "L.M.C ainda não Gerado."
            End If
        End If

        ' ValidarLMC fills this DataSet. The grid binds to its TabelaRetornoValidacao table, and
        ' FormataDataGridView looks up the Data, Bicos, Tanques and TanquesItens columns by name.
        Dim wDs As New DataSet
        If wLMC.ValidarLMC(My.Settings.ConnectionStringDB, wDs, wExecutar) = False Then
            MsgBox("Validação Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        ' With no tables, nothing is bound and the grid keeps the columns cleared by LimpaTela, so
        ' FormataDataGridView is skipped.
        If wDs.Tables.Count > 0 Then
            DataGridView1.DataSource = wDs
            DataGridView1.DataMember = "TabelaRetornoValidacao"
        End If

        If DataGridView1.Columns.Count > 0 Then
            FormataDataGridView()
        End If

        ' Validation result: any text in Bicos, Tanques or TanquesItens on a row marks a pending
        ' problem. A null cell's ToString is empty, so it counts as no problem.
        If sender.name = "btnValidar" Then

            Dim wFlagNaoEncerradoAberto As Boolean = False

            ' The loop stops at the first row with a problem; one is enough to switch from direct
            ' generation to the confirmation checkbox.
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(i).Cells("Bicos").Value.ToString.Trim.Length <> 0 Then
                    wFlagNaoEncerradoAberto = True
                    Exit For
                End If
                If DataGridView1.Rows(i).Cells("Tanques").Value.ToString.Trim.Length <> 0 Then
                    wFlagNaoEncerradoAberto = True
                    Exit For
                End If
                If DataGridView1.Rows(i).Cells("TanquesItens").Value.ToString.Trim.Length <> 0 Then
                    wFlagNaoEncerradoAberto = True
                    Exit For
                End If
            Next

            ' Clean month: Gerar is enabled directly. Problems found: Gerar stays locked until the
            ' user ticks chkConfirmo, whose CheckedChanged handler enables it.
            If wFlagNaoEncerradoAberto = False Then
                btnGerar.Enabled = True
            Else
                chkConfirmo.Enabled = True
            End If

        Else
            ' Refresh path: only a month already generated unlocks printing. The default day range
            ' comes from the first and last grid rows, as in btnGerar_Click.
            If lblSituacao.Text = "L.M.C já Gerado." Then
                btnImprimir.Enabled = True
                grmImprimir.Enabled = True
                If DataGridView1.Columns.Contains("Data") Then
                    txtDiaDe.Enabled = True
                    txtDiaAte.Enabled = True
                    txtDiaDe.Text = Format(CDate(DataGridView1.Rows(0).Cells("Data").Value.ToString.Trim).Day, "00")
                    txtDiaAte.Text = Format(CDate(DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Data").Value.ToString.Trim).Day, "00")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the screen to its locked state. Unticking chkConfirmo raises CheckedChanged when it
    ''' was ticked, which also disables Gerar. Clearing the columns empties the shown result, so the
    ''' Data-column checks fail until the next bind.
    ''' </summary>
    Private Sub LimpaTela()
        chkConfirmo.Checked = False
        btnGerar.Enabled = False
        btnImprimir.Enabled = False
        grmImprimir.Enabled = False
        txtDiaDe.Enabled = False
        txtDiaAte.Enabled = False
        txtDiaDe.Text = ""
        txtDiaAte.Text = ""
        DataGridView1.Columns.Clear()
    End Sub

    ''' <summary>
    ''' A month change invalidates what is on screen, so the screen is reset. lblSituacao then shows
    ''' whether R1300 data exists for the new month; nothing is unlocked until Validar or Refresh
    ''' runs.
    ''' </summary>
    Private Sub txtCompetencia_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompetencia.ValueChanged
        LimpaTela()

        Dim wLMC As New LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, Format(txtCompetencia.Value.Year, "0000"), Format(txtCompetencia.Value.Month, "00"))
        If wLMC.Verifica1300 Then
            lblSituacao.Text = "L.M.C já Gerado."
        Else
            lblSituacao.Text = "L.M.C ainda não Gerado."
        End If

    End Sub

    ''' <summary>
    ''' Applies headers, alignment, sizing and read-only behaviour to the validation grid. It
    ''' indexes the four result columns by name, so it runs only after the bound table has produced
    ''' columns.
    ''' </summary>
    Private Sub FormataDataGridView()

        With Me.DataGridView1
            .Columns("Data").HeaderText = "Data"
            .Columns("Bicos").HeaderText = "Bicos Ausentes de Lançamento Encerrantes"
            .Columns("Tanques").HeaderText = "Tanque Ausentes de Lançamento de Movto."
            .Columns("TanquesItens").HeaderText = "Tanque/Itens R1320 Orfãos da R1310."
        End With

        Me.DataGridView1.Columns("Data").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("Bicos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Me.DataGridView1.Columns("Tanques").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Me.DataGridView1.Columns("TanquesItens").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' Null cells are shown as blank instead of the grid's default null display.
        DataGridView1.DefaultCellStyle.NullValue = ""

        ' Every header is centered. The last column takes the remaining width; the others size to
        ' their visible content.
        For c As Integer = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns(c).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            If c = DataGridView1.ColumnCount - 1 Then
                DataGridView1.Columns(c).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Else
                DataGridView1.Columns(c).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next

        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False

        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = True
        DataGridView1.AllowUserToResizeRows = False

        ' Alternating rows get a light blue background.
        Dim wCor As New DataGridViewCellStyle()
        wCor.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.AlternatingRowsDefaultCellStyle = wCor

        DataGridView1.MultiSelect = False
        ' The grid is view-only: no added, deleted or edited rows, and single-cell selection.
        DataGridView1.ReadOnly = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
        DataGridView1.RowHeadersVisible = False

    End Sub

    ''' <summary>
    ''' Normalizes the start day and keeps it within the grid's first and last days. It is wired to
    ''' both LostFocus and Leave, so it may run twice per focus loss; the second pass sees already
    ''' normalized text and changes nothing.
    ''' </summary>
    Private Sub txtDiaDe_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiaDe.LostFocus, txtDiaDe.Leave
        ' Val reads the leading digits and Format pads to two, e.g. 5 becomes 05; text that does
        ' not start with digits becomes 00.
        txtDiaDe.Text = Format(Val(txtDiaDe.Text), "00")
        ' Both sides are two-digit strings, so text comparison orders them like numbers. With grid
        ' days 01 to 31, 45 is above 31 and 00 is below 01; either value resets the start day to
        ' the first grid day.
        If txtDiaDe.Text < Format(CDate(DataGridView1.Rows(0).Cells("Data").Value.ToString.Trim).Day, "00") Or
           txtDiaDe.Text > Format(CDate(DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Data").Value.ToString.Trim).Day, "00") Then
            txtDiaDe.Text = Format(CDate(DataGridView1.Rows(0).Cells("Data").Value.ToString.Trim).Day, "00")
        End If
    End Sub

    ''' <summary>
    ''' Same normalization as txtDiaDe_Leave, but for the end day. An out-of-range value resets to
    ''' the last grid day, e.g. 40 with grid days 01 to 30 becomes 30.
    ''' </summary>
    Private Sub txtDiaAte_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiaAte.LostFocus, txtDiaAte.Leave
        txtDiaAte.Text = Format(Val(txtDiaAte.Text), "00")
        If txtDiaAte.Text < Format(CDate(DataGridView1.Rows(0).Cells("Data").Value.ToString.Trim).Day, "00") Or
           txtDiaAte.Text > Format(CDate(DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Data").Value.ToString.Trim).Day, "00") Then
            txtDiaAte.Text = Format(CDate(DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Data").Value.ToString.Trim).Day, "00")
        End If
    End Sub

    ''' <summary>
    ''' Pads the sheet number to at least three digits: 7 becomes 007 and 1234 stays 1234. Text
    ''' without leading digits becomes 000.
    ''' </summary>
    Private Sub txtFolha_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFolha.LostFocus, txtFolha.Leave
        txtFolha.Text = Format(Val(txtFolha.Text), "#000")

    End Sub

    ''' <summary>
    ''' Imports a text file into the selected month through LMC2.ProcessaImportacaoTXTdoPVA, then
    ''' refreshes the screen. The user can cancel at the file dialog or the confirmation. The H010
    ''' question only decides whether inventory records are saved; it does not cancel.
    ''' </summary>
    Private Sub btnImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportar.Click

        Dim wpath As String = ""

        ofd.DefaultExt = "TXT"
        ofd.Filter = "(texto)|*.TXT"

        If ofd.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        wpath = ofd.FileName

        If MsgBox("Deseja importar o arquivo abaixo selecionado?" + vbCrLf + wpath, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim wSalvarRegistros As Boolean = True
        If MsgBox("Deseja Salvar Registros do Inventário? (H010)", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "H010") = MsgBoxResult.No Then
            wSalvarRegistros = False
        End If

        ' The import receives ConnectionStringDB as its third connection string, not the
        ' MySettingsConnectionStringSPED field.
        Dim wMySettingsConnectionStringSPED As String = My.Settings.ConnectionStringDB
        Dim wErros = ""

        Dim wLMC As New LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, Format(txtCompetencia.Value.Year, "0000"), Format(txtCompetencia.Value.Month, "00"))
        ' Progress is shown through ProgressBar1 and lblStatus while the import runs. An empty
        ' wErros afterwards is treated as success.
        wLMC.ProcessaImportacaoTXTdoPVA("LMC", wpath, My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB, wMySettingsConnectionStringSPED,
                                        TSPED, ProgressBar1, lblStatus, wErros, wSalvarRegistros)

        If wErros.Trim.Length = 0 Then
            MsgBox("Registros Salvos Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
            ' Passing btnImportar as sender takes the refresh path without a question.
            ' btnGerar_Click then runs only if Gerar is enabled at this point, and it also skips
            ' its own question.
            btnValidar_Click(btnImportar, e)
            If btnGerar.Enabled = True Then
                btnGerar_Click(btnImportar, e)
            End If

        Else
            ' On errors, the collected text is shown in a modal frmMsg and no refresh follows.
            Dim wFrmErros As New frmMsg
            wFrmErros.Texto = "Processamento com Erro, devido as seguintes ocorrências: " + vbCrLf + wErros

            wFrmErros.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' OleDb parameters are positional: the names here are ignored, and each ? is filled in the
    ''' order the parameters are added. Every print query therefore lists CaixaEntrada, ANO and MES
    ''' first in its WHERE clause, and callers append DT_FECH and COD_ITEM afterwards in that order.
    ''' Clearing first lets one command be reused across queries.
    ''' </summary>
    Private Sub AdicionaParametrosCompetencia(ByVal wCommand As OleDbCommand)
        wCommand.Parameters.Clear()
        ' A Nothing CaixaEntrada is sent as an empty string. Year and month use the same
        ' fixed-width text as the LMC2 calls.
        wCommand.Parameters.AddWithValue("@CaixaEntrada", If(CaixaEntrada, ""))
        wCommand.Parameters.AddWithValue("@ANO", Format(txtCompetencia.Value.Year, "0000"))
        wCommand.Parameters.AddWithValue("@MES", Format(txtCompetencia.Value.Month, "00"))
    End Sub

    ''' <summary>
    ''' Prints the LMC for the chosen day range. It checks the day fields, loads the taxpayer's
    ''' header data, builds one report row per R1300 item and closing date, and shows rptLMC in
    ''' rptViewer. The day range only labels the report; the queries read every R1300 row of the
    ''' month.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click


        If txtDiaDe.Text.Trim.Length = 0 Or txtDiaAte.Text.Trim.Length = 0 Then
            MsgBox("Campos DIA INICIAL/DIA FINAL obrigatórios", MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        End If

        ' Both days must be numeric. Their range against the grid is enforced only by the Leave
        ' handlers, not here.
        If Not (IsNumeric(txtDiaDe.Text.Trim) = True And IsNumeric(txtDiaAte.Text.Trim) = True) Then
            MsgBox("Campos DIA INICIAL/DIA FINAL inválidos", MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        End If

        ' Dates are built day/month/year, e.g. day 05 of month 03 gives 05/03 followed by the
        ' year. wDtAte is converted to Date while wDtDe stays text; both go into the question and
        ' into the report fields.
        Dim wDtDe As String = txtDiaDe.Text & "/" & Format(txtCompetencia.Value.Month, "00") & "/" & Format(txtCompetencia.Value.Year, "0000")
        Dim wDtAte As Date = txtDiaAte.Text & "/" & Format(txtCompetencia.Value.Month, "00") & "/" & Format(txtCompetencia.Value.Year, "0000")
        If MsgBox("Deseja Imprimir o LMC referente ao Período de " & wDtDe & " até " & wDtAte & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Taxpayer header data is looked up by CaixaEntrada. If SelectRegistro fails, printing is
        ' abandoned without a message.
        Dim wContribuinte As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        wContribuinte.Identificacao = CaixaEntrada
        If wContribuinte.SelectRegistro = False Then
            Exit Sub
        End If

        ' The wait cursor is set before the Try, so the Finally always restores it. The
        ' empty-result exit also restores it explicitly.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'Prepara o DataTable para receber do DT
        Dim wDt As New GDFE_Relatorios.GDFE_LMCDataTable
        wDt.Namespace = "Relatorio"

        ' One connection and one command serve every query. Each reader is closed before the next
        ' ExecuteReader on the same command.
        Dim wConnection As New OleDbConnection
        Dim wCommand As New OleDbCommand
        Dim wAdapter As New OleDbDataAdapter
        Dim wSql As String = ""

        wCommand.Connection = wConnection

        Try
            wConnection.ConnectionString = My.Settings.ConnectionStringDB
            If wConnection.State = ConnectionState.Closed Then
                wConnection.Open()
            End If

            '-----------------------------------------------------------------------------------
            'BUSCA TODAS OS CODITEMS PARA LOOP
            '-----------------------------------------------------------------------------------

            Dim wDtR1300 As New DataTable
            Dim wTemObsR1320 As Boolean = False

            ' Driving query: one row per item and closing date, sorted by item and then date. The
            ' item sort lets the monthly sales total reset when COD_ITEM changes. MAX picks a
            ' single description even when Produtos has several rows for the product.
            wSql = "SELECT"
            wSql &= " COD_ITEM,"
            wSql &= " Descricao                      = (SELECT MAX(Descricao) FROM Produtos p WHERE p.Produto=r.COD_ITEM),"
            wSql &= " DT_FECH"
            wSql &= " FROM R1300 r"
            wSql &= " WHERE CaixaEntrada             = ?"
            wSql &= " AND ANO                        = ?"
            wSql &= " AND MES                        = ?"
            wSql &= " ORDER BY COD_ITEM, DT_FECH"
            wCommand.CommandText = wSql
            AdicionaParametrosCompetencia(wCommand)
            wAdapter = New OleDbDataAdapter(wCommand)
            wAdapter.Fill(wDtR1300)

            ' No R1300 data for the month means there is nothing to print.
            If wDtR1300.Rows.Count = 0 Then
                MsgBox("Nenhum Registro Encontrado!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            Dim wDataReader As OleDbDataReader
            ' Running monthly sales value for the current item. It is kept as text between rows
            ' and reset at each new COD_ITEM.
            Dim wTotalVendasMes = ""
            Dim wProdutoAtual = ""

            For i As Integer = 0 To wDtR1300.Rows.Count - 1

                Dim wLinha As GDFE_Relatorios.GDFE_LMCRow
                wLinha = wDt.NewRow

                With wLinha

                    ' Item change: the monthly total restarts. Because rows arrive sorted by
                    ' COD_ITEM, each item's days form one block.
                    If wDtR1300.Rows(i).Item("COD_ITEM").ToString.Trim <> wProdutoAtual Then
                        wTotalVendasMes = ""
                        wProdutoAtual = wDtR1300.Rows(i).Item("COD_ITEM").ToString.Trim
                    End If

                    .Produto = wDtR1300.Rows(i).Item("COD_ITEM").ToString.Trim & " - " & wDtR1300.Rows(i).Item("Descricao").ToString.Trim
                    ' DT_FECH is parsed with CDate and shown as dd/MM/yyyy. The same value
                    ' formatted as yyyy-MM-dd becomes the DT_FECH parameter of the three detail
                    ' queries.
                    .Data = Format(CDate(wDtR1300.Rows(i).Item("DT_FECH").ToString.Trim), "dd/MM/yyyy")

                    ' Tank stock rows for this item and day. The first six, in read order, fill
                    ' the NT, TANQUE and FINALTANQUE slots.
                    wSql = "SELECT NUM_TANQUE, ESTQ_ABERTO, FECH_FISICO, VAL_AJ_GANHO, VAL_AJ_PERDA, ValUni FROM R1310"
                    wSql &= " WHERE  CaixaEntrada    = ?"
                    wSql &= " AND    ANO             = ?"
                    wSql &= " AND    MES             = ?"
                    wSql &= " AND    DT_FECH         = ?"
                    wSql &= " AND    COD_ITEM        = ?"
                    wCommand.CommandText = wSql
                    AdicionaParametrosCompetencia(wCommand)
                    wCommand.Parameters.AddWithValue("@DT_FECH", Format(CDate(wDtR1300.Rows(i).Item("DT_FECH").ToString.Trim), "yyyy-MM-dd"))
                    wCommand.Parameters.AddWithValue("@COD_ITEM", CStr(wDtR1300.Rows(i).Item("COD_ITEM").ToString.Trim))
                    wDataReader = wCommand.ExecuteReader

                    Dim wFlagT1 As Boolean = False
                    Dim wFlagT2 As Boolean = False
                    Dim wFlagT3 As Boolean = False
                    Dim wFlagT4 As Boolean = False
                    Dim wFlagT5 As Boolean = False
                    Dim wFlagT6 As Boolean = False

                    ' Each row takes the first free slot. A seventh or later tank gets no slot but
                    ' still counts in the totals below, because the accumulation sits outside the
                    ' slot chain.
                    While wDataReader.Read
                        If wFlagT1 = False Then
                            .NT1 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .TANQUE1 = Format(Funcoes.MyVal(wDataReader("ESTQ_ABERTO").ToString.Trim), "###,###,##0.000")
                            .FINALTANQUE1 = Format(Funcoes.MyVal(wDataReader("FECH_FISICO").ToString.Trim), "###,###,##0.000")
                            wFlagT1 = True
                        ElseIf wFlagT2 = False Then
                            .NT2 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .TANQUE2 = Format(Funcoes.MyVal(wDataReader("ESTQ_ABERTO").ToString.Trim), "###,###,##0.000")
                            .FINALTANQUE2 = Format(Funcoes.MyVal(wDataReader("FECH_FISICO").ToString.Trim), "###,###,##0.000")
                            wFlagT2 = True
                        ElseIf wFlagT3 = False Then
                            .NT3 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .TANQUE3 = Format(Funcoes.MyVal(wDataReader("ESTQ_ABERTO").ToString.Trim), "###,###,##0.000")
                            .FINALTANQUE3 = Format(Funcoes.MyVal(wDataReader("FECH_FISICO").ToString.Trim), "###,###,##0.000")
                            wFlagT3 = True
                        ElseIf wFlagT4 = False Then
                            .NT4 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .TANQUE4 = Format(Funcoes.MyVal(wDataReader("ESTQ_ABERTO").ToString.Trim), "###,###,##0.000")
                            .FINALTANQUE4 = Format(Funcoes.MyVal(wDataReader("FECH_FISICO").ToString.Trim), "###,###,##0.000")
                            wFlagT4 = True
                        ElseIf wFlagT5 = False Then
                            .NT5 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .TANQUE5 = Format(Funcoes.MyVal(wDataReader("ESTQ_ABERTO").ToString.Trim), "###,###,##0.000")
                            .FINALTANQUE5 = Format(Funcoes.MyVal(wDataReader("FECH_FISICO").ToString.Trim), "###,###,##0.000")
                            wFlagT5 = True
                        ElseIf wFlagT6 = False Then
                            .NT6 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .TANQUE6 = Format(Funcoes.MyVal(wDataReader("ESTQ_ABERTO").ToString.Trim), "###,###,##0.000")
                            .FINALTANQUE6 = Format(Funcoes.MyVal(wDataReader("FECH_FISICO").ToString.Trim), "###,###,##0.000")
                            wFlagT6 = True
                        End If

                        ' VALUNI is overwritten by each tank row, so the last row read sets the
                        ' unit value used for the sales value.
                        .VALUNI = Format(Funcoes.MyVal(wDataReader("ValUni").ToString.Trim), "###,###,##0.000")

                        ' Totals start from the row's current field value and add each tank, e.g.
                        ' opening stocks 1000 and 500 give 1500. PERDASSOBRAS adds gain minus loss
                        ' for each tank, e.g. gain 10 and loss 3 add 7.
                        .ESTOQUEABERTURA = Funcoes.MyVal(.ESTOQUEABERTURA) + Funcoes.MyVal(wDataReader("ESTQ_ABERTO").ToString.Trim)
                        .ESTOQUEFECHAMENTO = Funcoes.MyVal(.ESTOQUEFECHAMENTO) + Funcoes.MyVal(wDataReader("FECH_FISICO").ToString.Trim)
                        .PERDASSOBRAS = Funcoes.MyVal(.PERDASSOBRAS) + (Funcoes.MyVal(wDataReader("VAL_AJ_GANHO").ToString.Trim) - Funcoes.MyVal(wDataReader("VAL_AJ_PERDA").ToString.Trim))

                    End While
                    wDataReader.Close()

                    ' Totals are stored back as text with three decimals and thousands grouping.
                    ' Later sums read them again through MyVal.
                    .ESTOQUEABERTURA = Format(Funcoes.MyVal(.ESTOQUEABERTURA.ToString.Trim), "###,###,##0.000")
                    .ESTOQUEFECHAMENTO = Format(Funcoes.MyVal(.ESTOQUEFECHAMENTO.ToString.Trim), "###,###,##0.000")
                    .PERDASSOBRAS = Format(Funcoes.MyVal(.PERDASSOBRAS.ToString.Trim), "###,###,##0.000")


                    ' Deliveries for the item and day, ordered by tank. The first eight fill the
                    ' NF, DATANF, TANQUEDESCARGA and VOLUME slots.
                    wSql = "SELECT NUM_DOC, DT_DOC, NUM_TANQUE, QTDE FROM C171"
                    wSql &= " WHERE CaixaEntrada     = ?"
                    wSql &= " AND ANO                = ?"
                    wSql &= " AND MES                = ?"
                    wSql &= " AND DT_FECH            = ?"
                    wSql &= " AND COD_ITEM           = ?"
                    wSql &= " ORDER BY NUM_TANQUE"
                    wCommand.CommandText = wSql
                    AdicionaParametrosCompetencia(wCommand)
                    wCommand.Parameters.AddWithValue("@DT_FECH", Format(CDate(wDtR1300.Rows(i).Item("DT_FECH").ToString.Trim), "yyyy-MM-dd"))
                    wCommand.Parameters.AddWithValue("@COD_ITEM", CStr(wDtR1300.Rows(i).Item("COD_ITEM").ToString.Trim))
                    wDataReader = wCommand.ExecuteReader

                    Dim wFlagNF1 As Boolean = False
                    Dim wFlagNF2 As Boolean = False
                    Dim wFlagNF3 As Boolean = False
                    Dim wFlagNF4 As Boolean = False
                    Dim wFlagNF5 As Boolean = False
                    Dim wFlagNF6 As Boolean = False
                    Dim wFlagNF7 As Boolean = False
                    Dim wFlagNF8 As Boolean = False

                    ' Unlike the tank loop, nothing here accumulates outside the slots. A ninth or
                    ' later delivery is neither shown nor counted in TOTALRECEBIDO.
                    While wDataReader.Read
                        If wFlagNF1 = False Then
                            .NF1 = CStr(wDataReader("NUM_DOC").ToString.Trim)
                            .DATANF1 = Format(CDate(wDataReader("DT_DOC").ToString.Trim), "dd/MM/yyyy")
                            .TANQUEDESCARGA1 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .VOLUME1 = Format(Funcoes.MyVal(wDataReader("QTDE").ToString.Trim), "###,###,##0.000")
                            wFlagNF1 = True
                        ElseIf wFlagNF2 = False Then
                            .NF2 = CStr(wDataReader("NUM_DOC").ToString.Trim)
                            .DATANF2 = Format(CDate(wDataReader("DT_DOC").ToString.Trim), "dd/MM/yyyy")
                            .TANQUEDESCARGA2 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .VOLUME2 = Format(Funcoes.MyVal(wDataReader("QTDE").ToString.Trim), "###,###,##0.000")
                            wFlagNF2 = True
                        ElseIf wFlagNF3 = False Then
                            .NF3 = CStr(wDataReader("NUM_DOC").ToString.Trim)
                            .DATANF3 = Format(CDate(wDataReader("DT_DOC").ToString.Trim), "dd/MM/yyyy")
                            .TANQUEDESCARGA3 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .VOLUME3 = Format(Funcoes.MyVal(wDataReader("QTDE").ToString.Trim), "###,###,##0.000")
                            wFlagNF3 = True
                        ElseIf wFlagNF4 = False Then
                            .NF4 = CStr(wDataReader("NUM_DOC").ToString.Trim)
                            .DATANF4 = Format(CDate(wDataReader("DT_DOC").ToString.Trim), "dd/MM/yyyy")
                            .TANQUEDESCARGA4 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .VOLUME4 = Format(Funcoes.MyVal(wDataReader("QTDE").ToString.Trim), "###,###,##0.000")
                            wFlagNF4 = True
                        ElseIf wFlagNF5 = False Then
                            .NF5 = CStr(wDataReader("NUM_DOC").ToString.Trim)
                            .DATANF5 = Format(CDate(wDataReader("DT_DOC").ToString.Trim), "dd/MM/yyyy")
                            .TANQUEDESCARGA5 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .VOLUME5 = Format(Funcoes.MyVal(wDataReader("QTDE").ToString.Trim), "###,###,##0.000")
                            wFlagNF5 = True
                        ElseIf wFlagNF6 = False Then
                            .NF6 = CStr(wDataReader("NUM_DOC").ToString.Trim)
                            .DATANF6 = Format(CDate(wDataReader("DT_DOC").ToString.Trim), "dd/MM/yyyy")
                            .TANQUEDESCARGA6 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .VOLUME6 = Format(Funcoes.MyVal(wDataReader("QTDE").ToString.Trim), "###,###,##0.000")
                            wFlagNF6 = True
                        ElseIf wFlagNF7 = False Then
                            .NF7 = CStr(wDataReader("NUM_DOC").ToString.Trim)
                            .DATANF7 = Format(CDate(wDataReader("DT_DOC").ToString.Trim), "dd/MM/yyyy")
                            .TANQUEDESCARGA7 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .VOLUME7 = Format(Funcoes.MyVal(wDataReader("QTDE").ToString.Trim), "###,###,##0.000")
                            wFlagNF7 = True
                        ElseIf wFlagNF8 = False Then
                            .NF8 = CStr(wDataReader("NUM_DOC").ToString.Trim)
                            .DATANF8 = Format(CDate(wDataReader("DT_DOC").ToString.Trim), "dd/MM/yyyy")
                            .TANQUEDESCARGA8 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .VOLUME8 = Format(Funcoes.MyVal(wDataReader("QTDE").ToString.Trim), "###,###,##0.000")
                            wFlagNF8 = True
                        End If
                    End While
                    wDataReader.Close()

                    ' Received volume is the sum of the eight VOLUME slots, each read back through
                    ' MyVal, then formatted like the other totals.
                    .TOTALRECEBIDO = CStr(Funcoes.MyVal(.VOLUME1) + Funcoes.MyVal(.VOLUME2) + Funcoes.MyVal(.VOLUME3) + Funcoes.MyVal(.VOLUME4) +
                                          Funcoes.MyVal(.VOLUME5) + Funcoes.MyVal(.VOLUME6) + Funcoes.MyVal(.VOLUME7) + Funcoes.MyVal(.VOLUME8))

                    .TOTALRECEBIDO = Format(Funcoes.MyVal(.TOTALRECEBIDO.ToString.Trim), "###,###,##0.000")

                    ' Available volume is opening stock plus received volume, e.g. 1500 opening
                    ' and 500 received give 2000.
                    .VOLUMEDISPONIVEL = CStr(Funcoes.MyVal(.ESTOQUEABERTURA) + Funcoes.MyVal(.TOTALRECEBIDO))

                    .VOLUMEDISPONIVEL = Format(Funcoes.MyVal(.VOLUMEDISPONIVEL.ToString.Trim), "###,###,##0.000")

                    ' Nozzle readings for the item and day, ordered by tank and then nozzle. The
                    ' first sixteen fill the T, BICO, FECHAMENTO, ABERTURA, AFERICAO and VENDAS
                    ' slots.
                    wSql = "SELECT NUM_TANQUE, NUM_BICO, VAL_FECHA, VAL_ABERT, VOL_AFERI, VOL_VENDAS, OBSERVACAO FROM R1320"
                    wSql &= " WHERE CaixaEntrada     = ?"
                    wSql &= " AND ANO                = ?"
                    wSql &= " AND MES                = ?"
                    wSql &= " AND DT_FECH            = ?"
                    wSql &= " AND COD_ITEM           = ?"
                    wSql &= " ORDER BY NUM_TANQUE, NUM_BICO"
                    wCommand.CommandText = wSql
                    AdicionaParametrosCompetencia(wCommand)
                    wCommand.Parameters.AddWithValue("@DT_FECH", Format(CDate(wDtR1300.Rows(i).Item("DT_FECH").ToString.Trim), "yyyy-MM-dd"))
                    wCommand.Parameters.AddWithValue("@COD_ITEM", CStr(wDtR1300.Rows(i).Item("COD_ITEM").ToString.Trim))
                    wDataReader = wCommand.ExecuteReader

                    Dim wFlag01 As Boolean = False
                    Dim wFlag02 As Boolean = False
                    Dim wFlag03 As Boolean = False
                    Dim wFlag04 As Boolean = False
                    Dim wFlag05 As Boolean = False
                    Dim wFlag06 As Boolean = False
                    Dim wFlag07 As Boolean = False
                    Dim wFlag08 As Boolean = False
                    Dim wFlag09 As Boolean = False
                    Dim wFlag10 As Boolean = False
                    Dim wFlag11 As Boolean = False
                    Dim wFlag12 As Boolean = False
                    Dim wFlag13 As Boolean = False
                    Dim wFlag14 As Boolean = False
                    Dim wFlag15 As Boolean = False
                    Dim wFlag16 As Boolean = False

                    ' Observations are appended once per nozzle row, so the field is emptied
                    ' before the loop.
                    .OBSERVACAO = ""

                    While wDataReader.Read
                        If wFlag01 = False Then
                            .T01 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO01 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO01 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA01 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO01 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS01 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag01 = True
                        ElseIf wFlag02 = False Then
                            .T02 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO02 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO02 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA02 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO02 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS02 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag02 = True
                        ElseIf wFlag03 = False Then
                            .T03 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO03 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO03 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA03 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO03 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS03 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag03 = True
                        ElseIf wFlag04 = False Then
                            .T04 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO04 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO04 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA04 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO04 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS04 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag04 = True
                        ElseIf wFlag05 = False Then
                            .T05 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO05 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO05 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA05 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO05 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS05 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag05 = True
                        ElseIf wFlag06 = False Then
                            .T06 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO06 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO06 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA06 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO06 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS06 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag06 = True
                        ElseIf wFlag07 = False Then
                            .T07 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO07 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO07 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA07 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO07 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS07 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag07 = True
                        ElseIf wFlag08 = False Then
                            .T08 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO08 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO08 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA08 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO08 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS08 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag08 = True
                        ElseIf wFlag09 = False Then
                            .T09 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO09 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO09 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA09 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO09 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS09 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag09 = True
                        ElseIf wFlag10 = False Then
                            .T10 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO10 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO10 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA10 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO10 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS10 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag10 = True
                        ElseIf wFlag11 = False Then
                            .T11 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO11 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO11 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA11 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO11 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS11 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag11 = True
                        ElseIf wFlag12 = False Then
                            .T12 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO12 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO12 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA12 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO12 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS12 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag12 = True
                        ElseIf wFlag13 = False Then
                            .T13 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO13 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO13 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA13 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO13 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS13 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag13 = True
                        ElseIf wFlag14 = False Then
                            .T14 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO14 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO14 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA14 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO14 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS14 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag14 = True
                        ElseIf wFlag15 = False Then
                            .T15 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO15 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO15 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA15 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO15 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS15 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag15 = True
                        ElseIf wFlag16 = False Then
                            .T16 = CStr(wDataReader("NUM_TANQUE").ToString.Trim)
                            .BICO16 = CStr(wDataReader("NUM_BICO").ToString.Trim)
                            .FECHAMENTO16 = Format(Funcoes.MyVal(wDataReader("VAL_FECHA").ToString.Trim), "###,###,##0.000")
                            .ABERTURA16 = Format(Funcoes.MyVal(wDataReader("VAL_ABERT").ToString.Trim), "###,###,##0.000")
                            .AFERICAO16 = Format(Funcoes.MyVal(wDataReader("VOL_AFERI").ToString.Trim), "###,###,##0.000")
                            .VENDAS16 = Format(Funcoes.MyVal(wDataReader("VOL_VENDAS").ToString.Trim), "###,###,##0.000")
                            wFlag16 = True
                        End If

                        ' Any row with an observation appends its tank, nozzle and text, including
                        ' rows past the sixteenth slot. For example, tank 1 and nozzle 2 append "
                        ' TANQUE 1 BICO 2 " followed by the note.
                        If wDataReader("OBSERVACAO").ToString.Trim.Length > 0 Then
                            With wLinha
                                .OBSERVACAO = wLinha.OBSERVACAO + " TANQUE " + wDataReader("NUM_TANQUE").ToString.Trim + " BICO " + wDataReader("NUM_BICO").ToString.Trim + " " + wDataReader("OBSERVACAO").ToString.Trim
                            End With
                        End If


                    End While
                    wDataReader.Close()

                    ' Daily sales are the sum of the sixteen VENDAS slots, so sales from a
                    ' seventeenth or later nozzle are left out.
                    .VENDASDIA = Funcoes.MyVal(.VENDAS01) + Funcoes.MyVal(.VENDAS02) + Funcoes.MyVal(.VENDAS03) + Funcoes.MyVal(.VENDAS04) +
                                 Funcoes.MyVal(.VENDAS05) + Funcoes.MyVal(.VENDAS06) + Funcoes.MyVal(.VENDAS07) + Funcoes.MyVal(.VENDAS08) +
                                 Funcoes.MyVal(.VENDAS09) + Funcoes.MyVal(.VENDAS10) + Funcoes.MyVal(.VENDAS11) + Funcoes.MyVal(.VENDAS12) +
                                 Funcoes.MyVal(.VENDAS13) + Funcoes.MyVal(.VENDAS14) + Funcoes.MyVal(.VENDAS15) + Funcoes.MyVal(.VENDAS16)

                    ' Book stock is opening stock plus received volume minus daily sales, e.g.
                    ' 1500 + 500 - 300 gives 1700.
                    .ESTOQUEESCRITURAL = CStr(Funcoes.MyVal(.ESTOQUEABERTURA) + Funcoes.MyVal(.TOTALRECEBIDO) - Funcoes.MyVal(.VENDASDIA))
                    ' Daily sales value is daily sales times the unit value from the last tank
                    ' row, e.g. 300 at 5.000 gives 1500.
                    .VALORVENDADIA = CStr(Funcoes.MyVal(.VENDASDIA.ToString.Trim) * Funcoes.MyVal(.VALUNI))
                    ' Running monthly value for the item: day values 1500 and then 2000 give 1500
                    ' on the first row and 3500 on the second. It accumulates the day value before
                    ' the formatting below is applied.
                    wTotalVendasMes = CStr(Funcoes.MyVal(wTotalVendasMes) + Funcoes.MyVal(.VALORVENDADIA.ToString.Trim))
                    .VALORVENDAMES = wTotalVendasMes

                    ' Derived values are formatted only after every calculation that reads them
                    ' has run.
                    .VENDASDIA = Format(Funcoes.MyVal(.VENDASDIA.ToString.Trim), "###,###,##0.000")
                    .ESTOQUEESCRITURAL = Format(Funcoes.MyVal(.ESTOQUEESCRITURAL.ToString.Trim), "###,###,##0.000")
                    .VALORVENDADIA = Format(Funcoes.MyVal(.VALORVENDADIA.ToString.Trim), "###,###,##0.000")
                    .VALORVENDAMES = Format(Funcoes.MyVal(.VALORVENDAMES.ToString.Trim), "###,###,##0.000")

                    ' The finished row joins the report table, and a new row is created for the
                    ' next R1300 entry.
                    wDt.Rows.Add(wLinha)
                    wLinha = Nothing

                End With

            Next i

            ' The new DataTable is replaced at once by wDt, so the report's data source is the
            ' filled LMC table.
            Dim wDs As New DataTable("Tabela")
            wDs = wDt

            Dim rpt As New rptLMC
            rpt.SetDataSource(wDs)

            ' Formula field text is a report expression, so each value is wrapped in single quotes
            ' to make a string literal. PeriodoAte and DataFecha both come from wDtAte.
            rpt.DataDefinition.FormulaFields("PeriodoDe").Text = "'" & wDtDe & "'"
            rpt.DataDefinition.FormulaFields("PeriodoAte").Text = "'" & wDtAte & "'"
            rpt.DataDefinition.FormulaFields("RazaoSocial").Text = "'" & wContribuinte.Nome & "'"
            rpt.DataDefinition.FormulaFields("Endereco").Text = "'" & wContribuinte.Endereco & ", " & wContribuinte.Nro & "'"
            rpt.DataDefinition.FormulaFields("Municipio").Text = "'" & wContribuinte.Cidade & "'"
            rpt.DataDefinition.FormulaFields("UF").Text = "'" & wContribuinte.UF & "'"
            rpt.DataDefinition.FormulaFields("InscricaoEstadual").Text = "'" & wContribuinte.IE & "'"
            rpt.DataDefinition.FormulaFields("CNPJ").Text = "'" & wContribuinte.Identificacao & "'"

            ' Distribuidora, Capacidade and NroOrdem come straight from the form's text boxes,
            ' trimmed.
            rpt.DataDefinition.FormulaFields("Distribuidora").Text = "'" & Me.txtDistribuidora.Text.Trim & "'"
            rpt.DataDefinition.FormulaFields("Capacidade").Text = "'" & Me.txtCapacidade.Text.Trim & "'"
            rpt.DataDefinition.FormulaFields("NroOrdem").Text = "'" & Me.txtOrdem.Text.Trim & "'"
            rpt.DataDefinition.FormulaFields("DataFecha").Text = "'" & wDtAte & "'"

            ' The viewer is modal, so the Finally that closes the connection runs only after the
            ' viewer is dismissed.
            Dim frm As New rptViewer
            frm.rptDocument = rpt
            frm.ShowDialog()

        Catch ex As OleDbException
            ' Database errors and other errors get separate messages. In both cases the Finally
            ' closes the connection if it is open and restores the cursor.
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If wConnection.State = ConnectionState.Open Then
                wConnection.Close()
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' After a validation that found problems, ticking this box is the only code path in this form
    ''' that enables Gerar. Unticking it, including the untick in LimpaTela, locks Gerar again.
    ''' </summary>
    Private Sub chkConfirmo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConfirmo.CheckedChanged
        If chkConfirmo.Checked = True Then
            btnGerar.Enabled = True
        Else
            btnGerar.Enabled = False
        End If
    End Sub
End Class

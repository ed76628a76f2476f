' Lets the user find withheld taxes on service invoices, type or bulk-assign received amounts and
' dates in the retentions grid, save them, and view or delete the receipts already recorded for
' one retention. Load fixes the operation type and filter defaults, then runs the refresh handler,
' which fills the upper grid through TORROREXRecebimentosRetencoesServicos. Editing a cell, or
' either bulk-mark button, sets the row's FlagSalvar cell to "S". Saving runs Consistencias over
' the flagged rows, calls IncluirRecebimento for each one with a positive amount, and then
' refreshes. Clicking a retention loads its receipts into the lower grid, and clicking a receipt
' enables deletion by ID. Save and delete are refused on the historical database, and both check
' through TSPEDCompetencia that the affected period is still open.
Imports System.Data.OleDb
''' <summary>
''' Screen for recording receipts of taxes withheld on service invoices. Each save, delete or detail
''' load creates its own TORROREXRecebimentosRetencoesServicos instance and fills its key fields
''' from the grid row.
''' </summary>
Public Class FrmRecebimentosRetencoesServicos
    ''' <summary>
    ''' Used here only for the Excel export.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    Dim OperacaoProibida As Boolean = False
    ''' <summary>
    ''' First day of the current period, set at load in the non-historical branch; it keeps its
    ''' default in the historical branch.
    ''' </summary>
    Dim CompetenciaInicial As Date

    ''' <summary>
    ''' The caller must assign these public settings before the form is shown, because Load and the
    ''' handlers read them and each starts as an empty string. EstaServidorHistorico = "S" marks a
    ''' connection to the historical database.
    ''' </summary>
    Public ConnectionStringSPED As String = ""
    Public CaixaEntrada As String = ""
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public MySettingsEstaServidorHistorico As String = ""
    Public MySettingsExercicioEscolhido As String = ""
    Public MySettingsUsuarioLogin As String = ""

    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim SQL As String = ""
    Dim RS As OleDbDataReader
    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter

    Private Sub TORROREXRecebimentosRetencoesServicos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Prepares the form-level connection and command; no connection is opened here.
        DB.ConnectionString = ConnectionStringSPED

        cmd.Connection = DB

        ' With the historical database and a numeric chosen year, the period picker is confined to
        ' that year and starts at 1 January, e.g. year 2019 allows 01/01/2019 to 31/12/2019. The
        ' strings are written day first, so CDate must read them under a day-month culture. A
        ' blank or non-numeric year gives Val 0 and falls to the other branch.
        If MySettingsEstaServidorHistorico = "S" And Val(MySettingsExercicioEscolhido) <> 0 Then
            dtpCompetencia.Value = CDate("01/01/" & MySettingsExercicioEscolhido)
            dtpCompetencia.MinDate = CDate("01/01/" & MySettingsExercicioEscolhido)
            dtpCompetencia.MaxDate = CDate("31/12/" & MySettingsExercicioEscolhido)
        Else
            Dim AnoAtualCaixaEntrada As String = ""
            Dim MesAtualCaixaEntrada As String = ""
            Dim clsCompetencia As New TSPEDCompetencia(MySettingsConnectionStringCENTRALIZADOR)
            ' Otherwise the current period for this inbox comes from TSPEDCompetencia, and the two
            ' strings passed in are joined as day 01 of that month, e.g. "03" and "2024" give
            ' 01/03/2024.
            clsCompetencia.CompetenciaAtual(CaixaEntrada, AnoAtualCaixaEntrada, MesAtualCaixaEntrada)
            CompetenciaInicial = CDate("01/" & MesAtualCaixaEntrada & "/" & AnoAtualCaixaEntrada)
            ' Setting the value fires the ValueChanged handler below, which moves the emission
            ' date range to match.
            dtpCompetencia.Value = CompetenciaInicial
        End If

        ' The operation type is fixed to services rendered (index 1) and locked, so refresh always
        ' sends Oper "1".
        cmbTipoOperacao.Items.Clear()
        cmbTipoOperacao.Items.Add("0-Serviço Contratado")
        cmbTipoOperacao.Items.Add("1-Serviço Prestado")
        cmbTipoOperacao.SelectedIndex = 1
        cmbTipoOperacao.Enabled = False

        cmbTipoImposto.Items.Clear()
        cmbTipoImposto.Items.Add("<Todos>")
        cmbTipoImposto.Items.Add("PIS")
        cmbTipoImposto.Items.Add("COFINS")
        cmbTipoImposto.Items.Add("CSLL")
        cmbTipoImposto.Items.Add("IRRF")
        cmbTipoImposto.Items.Add("INSS")
        cmbTipoImposto.Items.Add("PCC")
        cmbTipoImposto.SelectedIndex = 0

        cmbStatusRecebimento.Items.Clear()
        cmbStatusRecebimento.Items.Add("<Todos>")
        cmbStatusRecebimento.Items.Add("1-Recebido Total")
        cmbStatusRecebimento.Items.Add("2-Recebido Parcial")
        cmbStatusRecebimento.Items.Add("3-Não Recebidos")
        ' Index 3 is "3-Não Recebidos". The change event then enables the emission range and
        ' disables the period picker before the first load.
        cmbStatusRecebimento.SelectedIndex = 3

        ' The first load runs only after the combos are filled, because refresh reads their text.
        btnRefresh_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Starts the emission range at the chosen date and ends it one day before the same day of the
    ''' next month. From 01/03/2024 that gives 01/03 to 31/03; from 15/02/2024 it gives 15/02 to
    ''' 14/03.
    ''' </summary>
    Private Sub txtCompetencia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpCompetencia.ValueChanged
        dtpDataEmissaoDe.Value = dtpCompetencia.Value
        dtpDataEmissaoAte.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpCompetencia.Value))
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmbStatusRecebimento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStatusRecebimento.SelectedIndexChanged

        dtpCompetencia.Enabled = False
        dtpDataEmissaoDe.Enabled = False
        dtpDataEmissaoAte.Enabled = False

        If cmbStatusRecebimento.Text.ToString = "<Todos>" Then
            dtpCompetencia.Enabled = True
            btnOpcoes.Enabled = True
        ElseIf cmbStatusRecebimento.Text.Split("-")(0).ToString = "1" Then
            dtpCompetencia.Enabled = True
            btnOpcoes.Enabled = False
        Else
            dtpDataEmissaoDe.Enabled = True
            dtpDataEmissaoAte.Enabled = True
            btnOpcoes.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the retentions grid from the current filters. The period's year and month are
    ''' always sent, but the emission range is only checked for statuses 2 and 3, matching the
    ''' pickers enabled for those statuses.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim DataEmissao1 As String
        Dim DataEmissao2 As String
        Dim NumeroNFS As String

        Dim clsRecebimentosRetencoesServicos As TORROREXRecebimentosRetencoesServicos


        Dim Oper As String = cmbTipoOperacao.Text.Split("-")(0)

        Dim Status As String = IIf(cmbStatusRecebimento.Text = "<Todos>", "<Todos>", cmbStatusRecebimento.Text.Split("-")(0))

        Dim Imposto As String = cmbTipoImposto.Text

        ' Dates travel as strings in the current culture's format, including the time part that
        ' ToString adds.
        DataEmissao1 = dtpDataEmissaoDe.Value.ToString
        DataEmissao2 = dtpDataEmissaoAte.Value.ToString

        NumeroNFS = txtNumeroNFS.Text.Trim

        If Status = "2" Or Status = "3" Then

            'Consistencia de Datas
            If CDate(DataEmissao1) > CDate(DataEmissao2) Then
                MsgBox("Data de Emissão Inicial não pode ser maior que a Data de Emissão Final, verifique!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

        End If

        ' A non-empty number must give a non-zero Val, so "abc" and "0" are refused. "12a" passes
        ' because Val reads 12, and the trimmed text is then sent unchanged.
        If NumeroNFS.Trim.Length > 0 Then
            If Val(NumeroNFS) = 0 Then
                MsgBox("Número da NFS informado não é um número válido, verifique!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If
        End If


        clsRecebimentosRetencoesServicos = New TORROREXRecebimentosRetencoesServicos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)
        ' Ano and Mes are zero-padded, e.g. March 2024 gives "2024" and "03".
        clsRecebimentosRetencoesServicos.Ano = Format(dtpCompetencia.Value.Year, "0000")
        clsRecebimentosRetencoesServicos.Mes = Format(dtpCompetencia.Value.Month, "00")
        clsRecebimentosRetencoesServicos.PopulaGridRetencoes(DataGridRetencoes, Oper, Status, Imposto, DataEmissao1, DataEmissao2, NumeroNFS)
        ' Formatting runs after population and receives Status, so the column layout follows the
        ' chosen filter.
        clsRecebimentosRetencoesServicos.FormataDataGridViewRetencoes(DataGridRetencoes, Status)

        lblQuantidadeRetencoes.Text = DataGridRetencoes.RowCount

        ' After a reload no retention is selected, so the detail grid is emptied and delete is
        ' disabled until a retention is clicked again.
        DataGridDetalhesRecebimento.DataSource = Nothing
        DataGridDetalhesRecebimento.Rows.Clear()
        DataGridDetalhesRecebimento.Columns.Clear()

        btnExcluirRecebimento.Enabled = False

    End Sub
    Private Sub btnSalvarRecebimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarRecebimento.Click

        Dim FrmRetencoesServicos As TORROREXRecebimentosRetencoesServicos

        ' A cell still in edit mode has not yet gone through CellValidating, so its value and
        ' FlagSalvar mark are not set. Saving is refused until the edit ends.
        If DataGridRetencoes.IsCurrentCellInEditMode Then
            MsgBox("Ainda esta em Modo de Edição a Linha: " & DataGridRetencoes.CurrentRow.Index + 1, MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Writes are blocked on the historical database.
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        'Consistencia
        If Not Consistencias() Then
            Exit Sub
        End If

        If MsgBox("Deseja Salvar as Retenções Recebidas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If


        Dim ValorReceber As String
        Dim DataRecebimento As String

        Dim TipoOperacao As String
        Dim CodigoDoParticipante As String
        Dim Serie As String
        Dim SubSerie As String
        Dim NumeroDaNotaFiscal As String
        Dim CategoriaDeImposto As String

        ' Only rows marked "S" are considered, and of those only rows whose amount ValorNumerico
        ' reads as above zero are saved. Flagged rows with zero or blank amounts are skipped here,
        ' just as Consistencias skips them.
        For ik As Integer = 0 To DataGridRetencoes.Rows.Count - 1

            If DataGridRetencoes.Rows.Item(ik).Cells("FlagSalvar").Value.ToString.Trim = "S" Then

                TipoOperacao = DataGridRetencoes.Rows.Item(ik).Cells("IND_OPER").Value.ToString.Trim
                CodigoDoParticipante = DataGridRetencoes.Rows.Item(ik).Cells("COD_PART").Value.ToString.Trim
                Serie = DataGridRetencoes.Rows.Item(ik).Cells("SER").Value.ToString.Trim
                SubSerie = DataGridRetencoes.Rows.Item(ik).Cells("SUB").Value.ToString.Trim
                NumeroDaNotaFiscal = DataGridRetencoes.Rows.Item(ik).Cells("NUM_DOC").Value.ToString.Trim
                CategoriaDeImposto = DataGridRetencoes.Rows.Item(ik).Cells("TipoImposto").Value.ToString.Trim

                ValorReceber = DataGridRetencoes.Rows.Item(ik).Cells("ValorReceber").Value.ToString.Trim
                DataRecebimento = DataGridRetencoes.Rows.Item(ik).Cells("DataRecebimento").Value.ToString.Trim

                If ValorNumerico(ValorReceber) > 0 Then

                    ' A fresh helper for each row carries that row's key (operation, participant,
                    ' series, sub-series, document number, tax) together with the amount, date and
                    ' user.
                    FrmRetencoesServicos = New TORROREXRecebimentosRetencoesServicos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada)
                    FrmRetencoesServicos.CaixaEntrada = Me.CaixaEntrada

                    FrmRetencoesServicos.IND_OPER = TipoOperacao
                    FrmRetencoesServicos.COD_PART = CodigoDoParticipante
                    FrmRetencoesServicos.SER = Serie
                    FrmRetencoesServicos.SUB_SER = SubSerie
                    FrmRetencoesServicos.NUM_DOC = NumeroDaNotaFiscal
                    FrmRetencoesServicos.TipoImposto = CategoriaDeImposto
                    ' The amount and date go over as the grid's trimmed text, not as parsed
                    ' values.
                    FrmRetencoesServicos.ValorRecebido = ValorReceber
                    FrmRetencoesServicos.DataRecebimento = DataRecebimento
                    FrmRetencoesServicos.Usuario = MySettingsUsuarioLogin

                    ' The first failure stops the loop and skips the refresh. Rows passed to
                    ' IncluirRecebimento earlier in the loop are not undone here.
                    If Not FrmRetencoesServicos.IncluirRecebimento() Then
                        MsgBox("Processo Cancelado!", MsgBoxStyle.Exclamation, "MENSAGEM")
                        Exit Sub
                    End If

                End If

            End If

        Next

        MsgBox("Registros Salvos Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
        ' Reloading replaces the grid, which clears the typed amounts and flags.
        btnRefresh_Click(sender, e)


    End Sub

    ''' <summary>
    ''' Deletes the receipts selected in the lower grid, which holds the receipts of the retention
    ''' loaded by the last click.
    ''' </summary>
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluirRecebimento.Click

        If DataGridRetencoes.IsCurrentCellInEditMode Then
            MsgBox("Ainda esta em Modo de Edição a Linha: " & DataGridRetencoes.CurrentRow.Index + 1, MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Exactly one retention row must be selected.
        If DataGridRetencoes.SelectedRows.Count <> 1 Then
            MsgBox("Selecione apenas uma Retenção para Exclusão dos Recebimentos!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        'Consistencia
        If DataGridDetalhesRecebimento.SelectedRows.Count = 0 Then
            MsgBox("Nenhum Recebimento selecionado para Exclusão!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If MsgBox("Deseja Excluir os Recebimentos selecionados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The period checked comes from the current row of the retentions grid.
        Dim Ano As String = DataGridRetencoes.Rows.Item(DataGridRetencoes.CurrentRow.Index).Cells("Ano").Value.ToString.Trim
        Dim Mes As String = DataGridRetencoes.Rows.Item(DataGridRetencoes.CurrentRow.Index).Cells("Mes").Value.ToString.Trim

        Dim clsCompetencia1 As New TSPEDCompetencia(MySettingsConnectionStringCENTRALIZADOR)
        Dim BloqueiosAberto1 As String = ""
        Dim BloqueiosAberto2 As String = ""

        Dim CompetenciaFechadaPara_Filtro1_EFDs As String = ""
        Dim CompetenciaFechadaPara_Filtro2_EFDs As String = ""


        'Valida Competencia da Nota de Servicos
        clsCompetencia1.RetornarStatusCompetencia(CaixaEntrada, Ano, Mes, BloqueiosAberto1, BloqueiosAberto2, CompetenciaFechadaPara_Filtro1_EFDs, CompetenciaFechadaPara_Filtro2_EFDs)
        ' Only status "A" in the first output string allows deletion. Any other value refuses it,
        ' including the empty starting value if the call leaves it unchanged.
        If BloqueiosAberto1 <> "A" Then
            MsgBox("Recebimento se refere a uma NFS da Competência " & Mes & "/" & Ano & _
                   "  Já Fechada/Encerrada. Nenhum Valor Poderá Ser Calculado.", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If


        Dim FrmRetencoesServicos As TORROREXRecebimentosRetencoesServicos
        Dim ID As String

        ' Each selected receipt is removed by its ID through its own helper. The first failure
        ' stops the loop and skips the refresh; deletions made earlier in this loop are not undone
        ' here.
        For Each selectedRowTemp As DataGridViewRow In DataGridDetalhesRecebimento.SelectedRows

            ID = selectedRowTemp.Cells("ID").Value.ToString.Trim

            FrmRetencoesServicos = New TORROREXRecebimentosRetencoesServicos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada)
            FrmRetencoesServicos.CaixaEntrada = Me.CaixaEntrada

            FrmRetencoesServicos.ID = ID

            If Not FrmRetencoesServicos.ExcluirRecebimentoPorId() Then
                MsgBox("Processo Cancelado!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

        Next

        MsgBox("Recebimentos Excluídos Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
        btnRefresh_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Runs when a cell loses focus, and exits unless the cell was being edited, so simply moving
    ''' between cells never flags a row. For an edit it rejects rows from closed periods, checks and
    ''' normalises the amount and date columns, and marks the row for saving.
    ''' </summary>
    Private Sub DataGridRetencoes_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridRetencoes.CellValidating

        Dim Ano As String
        Dim Mes As String

        If Not DataGridRetencoes.IsCurrentCellInEditMode Then Exit Sub

        Ano = DataGridRetencoes.Rows(e.RowIndex).Cells("Ano").Value.ToString
        Mes = DataGridRetencoes.Rows(e.RowIndex).Cells("Mes").Value.ToString

        Dim clsCompetencia1 As New TSPEDCompetencia(MySettingsConnectionStringCENTRALIZADOR)
        Dim BloqueiosAberto1 As String = ""
        Dim BloqueiosAberto2 As String = ""

        Dim CompetenciaFechadaPara_Filtro1_EFDs As String = ""
        Dim CompetenciaFechadaPara_Filtro2_EFDs As String = ""

        'Valida Competencia
        clsCompetencia1.RetornarStatusCompetencia(CaixaEntrada, Ano, Mes, BloqueiosAberto1, BloqueiosAberto2, CompetenciaFechadaPara_Filtro1_EFDs, CompetenciaFechadaPara_Filtro2_EFDs)
        ' A closed period cancels the edit for any column, which keeps the user in the cell. It
        ' then jumps to the message block without flagging the row.
        If BloqueiosAberto1 <> "A" Then
            DataGridRetencoes.Rows(e.RowIndex).ErrorText = "Esta NFS se refere a Competência " & Mes & "/" & Ano & _
                   "  Já Fechada/Encerrada. Nenhum Valor Poderá Ser Calculado"
            e.Cancel = True
            GoTo Mensagem
        End If


        ' The amount must pass IsNumeric under the current culture. The trimmed text is written
        ' back to the cell before the edit commits.
        If DataGridRetencoes.Columns(e.ColumnIndex).Name.ToUpper = "ValorReceber".ToUpper Then

            If Not IsNumeric(e.FormattedValue.ToString.Trim.ToUpper) Then
                DataGridRetencoes.Rows(e.RowIndex).ErrorText = "Valor a Receber inválido"
                e.Cancel = True
                GoTo Mensagem
            Else
                DataGridRetencoes.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim.ToUpper
            End If
        End If

        If DataGridRetencoes.Columns(e.ColumnIndex).Name.ToUpper = "DataRecebimento".ToUpper Then

            ' An empty date is accepted and left empty; Consistencias asks for a date only when
            ' the amount is positive. A valid date is rewritten as dd/MM/yyyy, e.g. "5/3/2024"
            ' read day first becomes "05/03/2024".
            If e.FormattedValue.ToString.Trim.Length > 0 Then
                If Not IsDate(e.FormattedValue.ToString) Then
                    DataGridRetencoes.Rows(e.RowIndex).ErrorText = "Data de Recebimento Inválida"
                    e.Cancel = True
                    GoTo Mensagem
                Else
                    DataGridRetencoes.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(CDate(e.FormattedValue.ToString), "dd/MM/yyyy")
                End If
            End If

        End If

        ' Every accepted edit reaches this line, whatever the column, so editing any column flags
        ' the row, not only amount and date.
        DataGridRetencoes.Rows(e.RowIndex).Cells("FlagSalvar").Value = "S"

' Shared exit. An error is shown once and then cleared, so the row does not keep its error mark.
' Otherwise RefreshEdit copies the value just written into the editing control, so the normalised
' text is what the cell commits.
Mensagem:
        If DataGridRetencoes.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
            MsgBox(DataGridRetencoes.Rows(e.RowIndex).ErrorText, MsgBoxStyle.Information, "MENSAGEM")
            DataGridRetencoes.Rows(e.RowIndex).ErrorText = ""
        Else
            DataGridRetencoes.RefreshEdit()
        End If

    End Sub

    Private Sub DataGridRetencoes_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridRetencoes.CellClick

        ' Header clicks give RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub

        ' When no whole row is selected, the detail grid keeps its previous contents.
        If DataGridRetencoes.SelectedRows.Count = 0 Then Exit Sub

        CarregaDetalhesRecebimentoRetencao(e.RowIndex)

    End Sub
    ''' <summary>
    ''' Loads the receipts of one retention into the lower grid. The row's period, operation,
    ''' participant, series, sub-series (column SUB), document number and tax type identify the
    ''' retention. Any exception is reported in a message box instead of propagating.
    ''' </summary>
    Public Sub CarregaDetalhesRecebimentoRetencao(ByVal Linha As Integer)

        Try


            Dim clsRecebimentosRetencoesServicos As New TORROREXRecebimentosRetencoesServicos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada)

            clsRecebimentosRetencoesServicos.CaixaEntrada = Me.CaixaEntrada
            clsRecebimentosRetencoesServicos.Ano = DataGridRetencoes.Rows.Item(Linha).Cells("Ano").Value.ToString.Trim
            clsRecebimentosRetencoesServicos.Mes = DataGridRetencoes.Rows.Item(Linha).Cells("Mes").Value.ToString.Trim
            clsRecebimentosRetencoesServicos.IND_OPER = DataGridRetencoes.Rows.Item(Linha).Cells("IND_OPER").Value.ToString.Trim
            clsRecebimentosRetencoesServicos.COD_PART = DataGridRetencoes.Rows.Item(Linha).Cells("COD_PART").Value.ToString.Trim
            clsRecebimentosRetencoesServicos.SER = DataGridRetencoes.Rows.Item(Linha).Cells("SER").Value.ToString.Trim
            clsRecebimentosRetencoesServicos.SUB_SER = DataGridRetencoes.Rows.Item(Linha).Cells("SUB").Value.ToString.Trim
            clsRecebimentosRetencoesServicos.NUM_DOC = DataGridRetencoes.Rows.Item(Linha).Cells("NUM_DOC").Value.ToString.Trim
            clsRecebimentosRetencoesServicos.TipoImposto = DataGridRetencoes.Rows.Item(Linha).Cells("TipoImposto").Value.ToString.Trim

            ' The grid is formatted only after it has been filled.
            clsRecebimentosRetencoesServicos.PopulaGridDetalhesRecebimentos(DataGridDetalhesRecebimento)
            clsRecebimentosRetencoesServicos.FormataDataGridViewDetalhesRecebimento(DataGridDetalhesRecebimento)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try

    End Sub

    ''' <summary>
    ''' Validates every flagged row before a save and stops at the first problem, reporting its
    ''' 1-based line number. A flagged row counts only if its amount is above zero. The function
    ''' returns True only when at least one such row passed every check.
    ''' </summary>
    Private Function Consistencias() As Boolean

        Dim ik As Integer, ContadorRegistros As Integer

        Dim Ano As String
        Dim Mes As String
        Dim DataEmissao As String
        Dim DataRecebimento As String
        Dim ValorRecebido As String
        Dim ValorSaldo As String
        Dim NumeroDaNotaFiscal As String

        Dim BloqueiosAberto1 As String = ""
        Dim BloqueiosAberto2 As String = ""

        Dim CompetenciaFechadaPara_Filtro1_EFDs As String = ""
        Dim CompetenciaFechadaPara_Filtro2_EFDs As String = ""

        If DataGridRetencoes.Rows.Count = 0 Then
            MsgBox("Não existem Retenções carregadas para serem Recebidas!", MsgBoxStyle.Information, "MENSAGEM")
            Consistencias = False
            Exit Function
        End If

        ContadorRegistros = 0

        For ik = 0 To DataGridRetencoes.Rows.Count - 1

            If DataGridRetencoes.Rows.Item(ik).Cells("FlagSalvar").Value.ToString.Trim = "S" Then

                Ano = DataGridRetencoes.Rows.Item(ik).Cells("Ano").Value.ToString.Trim
                Mes = DataGridRetencoes.Rows.Item(ik).Cells("Mes").Value.ToString.Trim

                ValorSaldo = DataGridRetencoes.Rows.Item(ik).Cells("ValorSaldo").Value.ToString.Trim
                ValorRecebido = DataGridRetencoes.Rows.Item(ik).Cells("ValorReceber").Value.ToString.Trim

                DataRecebimento = DataGridRetencoes.Rows.Item(ik).Cells("DataRecebimento").Value.ToString.Trim
                NumeroDaNotaFiscal = DataGridRetencoes.Rows.Item(ik).Cells("NUM_DOC").Value.ToString.Trim

                DataEmissao = DataGridRetencoes.Rows.Item(ik).Cells("DT_DOC").Value.ToString.Trim

                If ValorNumerico(ValorRecebido) > 0 Then

                    ' Example: with a balance of 150,00, an amount of 150,01 is refused and 150,00
                    ' passes.
                    If ValorNumerico(ValorRecebido) > ValorNumerico(ValorSaldo) Then
                        MsgBox("Valor a Receber não pode ser maior que o Valor do Saldo. Verifique a informação da Linha " & ik + 1 & "!", MsgBoxStyle.Information, "MENSAGEM")
                        Consistencias = False
                        Exit Function
                    End If
                    If DataRecebimento.Trim.Length = 0 Then
                        MsgBox("Data do Recebimento não informada. Verifique a informação da Linha " & ik + 1 & "!", MsgBoxStyle.Information, "MENSAGEM")
                        Consistencias = False
                        Exit Function
                    End If
                    ' The receipt date may not come before the emission date. Both strings are
                    ' parsed with CDate in the current culture, so equal dates pass.
                    If CDate(DataRecebimento) < CDate(DataEmissao) Then
                        MsgBox("Data do Recebimento não pode ser menor que a Data de Emissão. Verifique a informação da Linha " & ik + 1 & "!", MsgBoxStyle.Information, "MENSAGEM")
                        Consistencias = False
                        Exit Function
                    End If


                    ' Each counted row checks its own period, because the grid can hold rows from
                    ' different months.
                    Dim clsCompetencia1 As New TSPEDCompetencia(MySettingsConnectionStringCENTRALIZADOR)
                    BloqueiosAberto1 = ""
                    BloqueiosAberto2 = ""

                    CompetenciaFechadaPara_Filtro1_EFDs = ""
                    CompetenciaFechadaPara_Filtro2_EFDs = ""

                    'Valida Competencia da Nota de Servicos
                    clsCompetencia1.RetornarStatusCompetencia(CaixaEntrada, Ano, Mes, BloqueiosAberto1, BloqueiosAberto2, CompetenciaFechadaPara_Filtro1_EFDs, CompetenciaFechadaPara_Filtro2_EFDs)
                    If BloqueiosAberto1 <> "A" Then
                        MsgBox("NFS " & NumeroDaNotaFiscal & " se refere a Competência " & Mes & "/" & Ano & _
                               "  Já Fechada/Encerrada. Nenhum Valor Poderá Ser Calculado." & " Verifique a informação da Linha " & ik + 1 & "!", MsgBoxStyle.Information, "MENSAGEM")
                        Consistencias = False
                        Exit Function
                    End If

                    ContadorRegistros = ContadorRegistros + 1

                End If


            End If

        Next

        ' Rows flagged with zero or blank amounts do not count, so a save fails here when only
        ' such rows are flagged.
        If ContadorRegistros = 0 Then
            MsgBox("Não existem Retenções Recebidas para serem salvas!", MsgBoxStyle.Information, "MENSAGEM")
            Consistencias = False
        Else
            Consistencias = True
        End If

    End Function

    ''' <summary>
    ''' Reads a value under the current culture, falling back to Val for text it cannot read.
    ''' </summary>
    Private Function ValorNumerico(ByVal Texto As String) As Double
        ' IsNumeric and CDbl follow the current culture, so "1.234,56" gives 1234.56 where the
        ' comma is the decimal separator. Val reads only plain digits with a dot and stops at the
        ' first other character, so "12abc" gives 12 and empty text gives 0.
        If IsNumeric(Texto) Then Return CDbl(Texto)
        Return Val(Texto)
    End Function

    ''' <summary>
    ''' Marks the selected rows as fully received on their emission date: the amount becomes the
    ''' balance, the date becomes DT_DOC, and the row is flagged. Rows whose balance Val reads as
    ''' zero are left unchanged. These writes bypass CellValidating, so the period and date checks
    ''' happen only in Consistencias at save time. Any exception ends the handler without a message.
    ''' </summary>
    Private Sub btnMarcarRecebidoAssumindoDataEmissaoComoDataRecebimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcarRecebidoAssumindoDataEmissaoComoDataRecebimento.Click

        Try

            If MsgBox("Deseseja realmente marcar as Retenções selecionadas como Recebidas, assumindo a Data de Emissão como a Data de Recebimento?" & vbCrLf & vbCrLf & "Obs.: O Valor do Saldo será usado como Valor a Receber.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If

            For Each selectedRowTemp As DataGridViewRow In DataGridRetencoes.SelectedRows

                If Val(selectedRowTemp.Cells("ValorSaldo").Value) <> 0 Then
                    selectedRowTemp.Cells("ValorReceber").Value = selectedRowTemp.Cells("ValorSaldo").Value
                    selectedRowTemp.Cells("DataRecebimento").Value = selectedRowTemp.Cells("DT_DOC").Value
                    selectedRowTemp.Cells("FlagSalvar").Value = "S"
                End If

            Next

            MsgBox("As Retenções selecionadas foram marcadas como Recebidas com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Works like the handler above, but applies one typed date to all selected rows instead of
    ''' each row's emission date.
    ''' </summary>
    Private Sub btnMarcarRecebidoDigitandoDataRecebimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcarRecebidoDigitandoDataRecebimento.Click

        Try

            ' InputBox returns an empty string on Cancel, which ends the handler at the next
            ' check.
            Dim DataRecebimento As String = InputBox("Formato dd/MM/aaaa", "Informe a Data de Recebimento:")

            If DataRecebimento.Trim.Length = 0 Then
                Exit Sub
            End If

            ' IsDate follows the current culture. The accepted text is stored exactly as typed,
            ' not reformatted to dd/MM/yyyy.
            If Not IsDate(DataRecebimento) Then
                MsgBox("Data inválida! Entre no formato dd/MM/aaaa.", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

            If MsgBox("Deseseja realmente marcar as Retenções selecionadas como Recebidas, assumindo a Data " & DataRecebimento & " como a Data de Recebimento?" & vbCrLf & vbCrLf & "Obs.: O Valor do Saldo será usado como Valor a Receber.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If

            For Each selectedRowTemp As DataGridViewRow In DataGridRetencoes.SelectedRows

                If Val(selectedRowTemp.Cells("ValorSaldo").Value) <> 0 Then
                    selectedRowTemp.Cells("ValorReceber").Value = selectedRowTemp.Cells("ValorSaldo").Value
                    selectedRowTemp.Cells("DataRecebimento").Value = DataRecebimento
                    selectedRowTemp.Cells("FlagSalvar").Value = "S"
                End If

            Next

            MsgBox("As Retenções selecionadas foram marcadas como Recebidas com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")


        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Delete becomes available only after a receipt cell is clicked; refresh disables it again.
    ''' </summary>
    Private Sub DataGridDetalhesRecebimento_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridDetalhesRecebimento.CellClick

        If e.RowIndex < 0 Then Exit Sub

        If DataGridDetalhesRecebimento.Rows.Count = 0 Then Exit Sub

        If DataGridDetalhesRecebimento.SelectedCells.Count = 0 Then Exit Sub

        btnExcluirRecebimento.Enabled = True

    End Sub


    ''' <summary>
    ''' Exports the retentions grid as it is shown, through Funcoes. DoEvents lets the wait cursor
    ''' appear before the export starts.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click

        If DataGridRetencoes.Rows.Count = 0 Then
            MsgBox("Não há Registros listados para Expotar", MsgBoxStyle.Information, "MENSAGEM")
        Else
            If MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." & vbCrLf & vbCrLf & "Exportar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
            Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
            Funcoes.ExportToExcel(DataGridRetencoes, "", False, False)
            Me.Cursor = Cursors.Default
        End If

    End Sub

End Class

' Runs and acts on audits of ECF files for one month and day. The process button and the popup
' menu call Arquivos.ProcessarAuditoria in mode "P", and the list button calls it in mode "L".
' FormataGrid and ColorirStatus then lay out DataGridView1 and colour its rows by VisaoSit and
' VisaoSitSPED. btnAplicar hides rows by inbox and error code, and btnExecutar sends the
' cmbManutencao choice to one of four routines that work on the selected rows that are still
' visible. All steps read grid cells by column name, so those names must match what the audit call
' produces.
Imports RalvaNia
Imports MideFen
Imports System.Web.HttpUtility

Public Class frmAudit
    ''' <summary>
    ''' Used only by the Excel export button.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Becomes the first "+" segment of every audit key built on this form, and is passed to every
    ''' Arquivos process, save and assume call.
    ''' </summary>
    Public WorkStation As String
    ''' <summary>
    ''' Assigned to the Arquivos instance for process, list and save, and handed to the child forms.
    ''' The report and the corrective routines instead take each row's own Identificacao cell when
    ''' they describe a file.
    ''' </summary>
    Public Identificacao As String
    ''' <summary>
    ''' Passed through unchanged to each ProcessarAuditoria call and to nothing else here; it starts
    ''' as an empty string.
    ''' </summary>
    Public TSPED As String = ""

    ''' <summary>
    ''' Fills the corrective-action list, leaves the inbox filter disabled and sets the competência
    ''' picker to the current month.
    ''' </summary>
    Private Sub RaldaTorArq_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Identificacoes As New CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        cmbManutencao.Items.Clear()
        ' The blank first entry means "no action": btnExecutar rejects an empty text, and several
        ' handlers reset to index 0 so an action has to be chosen again.
        cmbManutencao.Items.Add("")
        cmbManutencao.Items.Add("Trocar Totalizador de PLUs")
        cmbManutencao.Items.Add("Assumir Erro")
        cmbManutencao.Items.Add("Gerar Relatorio Auditoria")
        ' The compare is case-insensitive on the login, and Or evaluates both sides. Only that
        ' login or profile "2" gets the fourth option, so only they can reach CalcularE13E12
        ' through btnExecutar.
        If My.Settings.UsuarioLogin.ToUpper = "usuarioadm".ToUpper Or My.Settings.PerfilUsuario = "2" Then
            cmbManutencao.Items.Add("Corrigir Erro 13")
        End If
        cmbManutencao.SelectedIndex = 0
        cmbCaixaEntrada.Items.Clear()
        ' While this combo is disabled, btnAplicar skips the inbox pass and FormataGrid does not
        ' select an entry in it.
        cmbCaixaEntrada.Enabled = False
        ' Formatting Now as month/year and parsing it back gives a date on day one of the current
        ' month. Ano and Mes are later read from this Value, while txtDia supplies the day.
        txtCompetencia.Value = CDate(Format(Now, "MM/yyyy"))
        lblObs.Text = "Observação: Clique com botão da Direita no Nro de Fabricação da ECF com Erro (linha vermelha) para Auditar somente a respectiva ECF."
    End Sub

    ''' <summary>
    ''' Serves both the button and the popup menu item. The late-bound sender.name decides whether
    ''' the whole day is audited or only one ECF.
    ''' </summary>
    Public Sub btnProcessar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessar.Click, mnuAuditarECFEspecifica.Click
        ' Resets the action combo so no corrective action stays selected across a new audit run.
        cmbManutencao.SelectedIndex = 0
        ' txtDia_Leave leaves either a valid two-digit day or an empty text, so Val of 0 here
        ' means no day was chosen.
        If Val(txtDia.Text) = 0 Then
            MsgBox("Selecione um dia Específico", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim ECFEspecifica As String = ""
        Dim SeqEspecifica As String = ""

        ' In the popup path the ECF and sequence come from the row of the first selected cell.
        ' DataGridView1_MouseDown opens the menu only when that cell is in NroFabricacao on a red
        ' row.
        If sender.name = "mnuAuditarECFEspecifica" Then
            ECFEspecifica = DataGridView1.Rows.Item(DataGridView1.SelectedCells(0).RowIndex).Cells.Item("NroFabricacao").Value.ToString.Trim
            SeqEspecifica = DataGridView1.Rows.Item(DataGridView1.SelectedCells(0).RowIndex).Cells.Item("SeqRecepcao").Value.ToString.Trim
            ' Uses the non-short-circuit Or, so both values are trimmed. Either one being empty
            ' stops before the confirmation is shown.
            If ECFEspecifica.Trim.Length = 0 Or SeqEspecifica.Trim.Length = 0 Then
                MsgBox("Erro ao identificar o Nro de Fabricação da ECF ou Sequencial de Recepção.", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        End If

        Dim Pergunta As String
        Pergunta = "ATENÇÃO:" & vbNewLine
        Pergunta &= vbNewLine & "Ao Processar a Auditoria será AUTOMATICAMENTE Salvo a mesma." & vbNewLine & "O programa ira: " & vbNewLine
        Pergunta &= vbNewLine & "1. Salvar os Status da NFP na Visão Situacional"
        Pergunta &= vbNewLine & "2. Arquivos com Status de 'E' (Erro) ou 'C' (Condenado SPED) serão eliminados da Base se para a mesma ECF/Data houver arquivo com Status 'X-Enviado Sucesso' da NFP" & vbNewLine

        ' Only the final question line differs between the two senders. The warning about
        ' automatic saving and deleting is the same for both.
        If sender.name = "btnProcessar" Then
            Pergunta &= vbNewLine & "Voce concorda e deseja Prosseguir ?"
        ElseIf sender.name = "mnuAuditarECFEspecifica" Then
            Pergunta &= vbNewLine & "Voce concorda e deseja Prosseguir Apenas Para a ECF " & ECFEspecifica & " selecionada ?"
        End If

        ' DefaultButton2 makes No the default, so pressing Enter cancels.
        If MsgBox(Pergunta, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        If Val(txtDia.Text) = 0 Then
            MsgBox("Selecione um dia Específico", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim Competencia As String = "01/" & txtCompetencia.Text
        ' Ano is four digits and Mes is two digits; for example, month 3 becomes "03". These
        ' strings, not a date, are what the Arquivos calls receive.
        Dim Ano As String = Format(txtCompetencia.Value.Year, "0000")
        Dim Mes As String = Format(txtCompetencia.Value.Month, "00")

        Dim Arquivos As New Arquivos
        Arquivos.Identificacao = Identificacao
        Try
            ' Mode "P" is the processing audit, and the ECF and sequence are empty for a whole-day
            ' run. The grid and cmbErros are handed over so the call can work on them directly.
            ' Nothing after this runs unless it returns True.
            If Arquivos.ProcessarAuditoria(DataGridView1, cmbErros, WorkStation, Ano, Mes, txtDia.Text, "P", ECFEspecifica, SeqEspecifica, TSPED, False) Then
                ' A single-ECF run stops right after processing. It does not save, reformat the
                ' grid or show the success message.
                If ECFEspecifica.Trim.Length <> 0 And SeqEspecifica.Trim.Length <> 0 Then
                    Exit Sub
                End If
                ' On a failed save LimpaTela clears the grid columns and the handler ends without
                ' reporting success.
                If Not Arquivos.SalvarAuditoria(WorkStation, Ano, Mes) Then
                    LimpaTela()
                    Exit Sub
                End If
                ' FormataGrid looks up columns by name, so it runs only when the grid actually has
                ' columns.
                If DataGridView1.Columns.Count > 0 Then
                    FormataGrid()
                End If
                MsgBox("Auditoria Processada Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
            End If
        Catch ex As Exception
            ' Any exception from processing or saving is shown as a message. Finally restores the
            ' cursor on this path and also on the Exit Sub branches inside the Try.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sets captions and alignment for a fixed set of named columns, hides two, locks the grid for
    ''' reading, colours the rows and enables the filters. Every named column must exist, because
    ''' Columns(name) returns Nothing for an unknown name and the next property access then fails.
    ''' Amounts are right-aligned, texts left-aligned and codes and dates centred.
    ''' </summary>
    Private Sub FormataGrid()

        DataGridView1.Columns("Identificacao").HeaderText = "Caixa Entrada"
        DataGridView1.Columns("Identificacao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Identificacao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView1.Columns("NroFabricacao").HeaderText = "Nro. Fabricacao da ECF"
        DataGridView1.Columns("NroFabricacao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("NroFabricacao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView1.Columns("Nome").HeaderText = "Nome"
        DataGridView1.Columns("Nome").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Nome").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView1.Columns("DataMovimento").HeaderText = "Data Movimento"
        DataGridView1.Columns("DataMovimento").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("DataMovimento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("SeqRecepcao").HeaderText = "Seq."
        DataGridView1.Columns("SeqRecepcao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("SeqRecepcao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("E02_Qtde").HeaderText = "Qtde E02"
        DataGridView1.Columns("E02_Qtde").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("E02_Qtde").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("E12_Qtde").HeaderText = "Qtde E12"
        DataGridView1.Columns("E12_Qtde").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("E12_Qtde").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("E12_VendaBrutaNaECF").HeaderText = "Venda Bruta Leit.Z"
        DataGridView1.Columns("E12_VendaBrutaNaECF").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("E12_VendaBrutaNaECF").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("E13_SomaVendaBruta").HeaderText = "Venda Bruta Totaliz.(E13)"
        DataGridView1.Columns("E13_SomaVendaBruta").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("E13_SomaVendaBruta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("E14_BRUTO").HeaderText = "Bruto Cupons (E14)"
        DataGridView1.Columns("E14_BRUTO").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("E14_BRUTO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("E14_LIQUIDO").HeaderText = "Líquido Cupons (E14)"
        DataGridView1.Columns("E14_LIQUIDO").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("E14_LIQUIDO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("E14_CANCELADO").HeaderText = "Cancelado Cupons (E14)"
        DataGridView1.Columns("E14_CANCELADO").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("E14_CANCELADO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("E15_LIQUIDO").HeaderText = "Líquido Itens Cupons (E15)"
        DataGridView1.Columns("E15_LIQUIDO").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("E15_LIQUIDO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("E15_CANCELADO").HeaderText = "Cancelado Itens Cupons (E15)"
        DataGridView1.Columns("E15_CANCELADO").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("E15_CANCELADO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("DIFERENCA").HeaderText = "Dif. Líq. Cupons/Itens (E14xE15)"
        DataGridView1.Columns("DIFERENCA").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("DIFERENCA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("LogAuditoria").HeaderText = "Alertas Detectados Auditoria"
        DataGridView1.Columns("LogAuditoria").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("LogAuditoria").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView1.Columns("UltimaMensagemSefaz").HeaderText = "Ultima Mensagem Sefaz"
        DataGridView1.Columns("UltimaMensagemSefaz").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("UltimaMensagemSefaz").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView1.Columns("VisaoSit").HeaderText = "Status p/ NFP"
        DataGridView1.Columns("VisaoSit").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("VisaoSit").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("VisaoSitSPED").HeaderText = "Status p/ SPED"
        DataGridView1.Columns("VisaoSitSPED").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("VisaoSitSPED").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("LogAuditoriaJust").HeaderText = "Erros Assumidos Como Corretos"
        DataGridView1.Columns("LogAuditoriaJust").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("LogAuditoriaJust").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' DataHoraSefaz and ProtocoloSefaz are hidden but stay in the grid.
        DataGridView1.Columns("DataHoraSefaz").Visible = False
        DataGridView1.Columns("ProtocoloSefaz").Visible = False

        DataGridView1.DefaultCellStyle.NullValue = ""
        ' Every column, the last one included, ends up with DisplayedCells sizing. Together with
        ' WrapMode True, long log texts grow the row height instead of the column width.
        For c As Integer = 0 To DataGridView1.ColumnCount - 1
            If c = DataGridView1.ColumnCount - 1 Then
                DataGridView1.Columns(c).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                DataGridView1.Columns(c).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next c
        DataGridView1.DefaultCellStyle.NullValue = ""
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        ' The grid becomes read-only with row-header selection. MultiSelect lets the user pick
        ' several rows, and the report and corrective routines then loop over SelectedRows.
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = False
        DataGridView1.AllowUserToResizeRows = False
        DataGridView1.MultiSelect = True
        DataGridView1.ReadOnly = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        DataGridView1.RowHeadersVisible = True
        ' Colours are applied after layout. DataGridView1_Sorted applies them again, because rows
        ' change position on a sort.
        ColorirStatus()
        ' Filtering is enabled only when cmbErros holds more than one entry. Selecting entry 0
        ' also fires cmbErros_SelectedIndexChanged, which resets the action combo.
        If cmbErros.Items.Count > 1 Then
            frmFiltros.Enabled = True
            cmbErros.SelectedIndex = 0
            If cmbCaixaEntrada.Enabled = True Then
                cmbCaixaEntrada.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub ColorirStatus()
        For txRows As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows.Item(txRows).Cells.Item("VisaoSit").Value.ToString.Trim = "E" Then
                DataGridView1.Rows.Item(txRows).DefaultCellStyle.ForeColor = Color.Red
            ElseIf DataGridView1.Rows.Item(txRows).Cells.Item("VisaoSit").Value.ToString.Trim = "X" Then
                DataGridView1.Rows.Item(txRows).DefaultCellStyle.ForeColor = Color.Green
            ElseIf DataGridView1.Rows.Item(txRows).Cells.Item("VisaoSit").Value.ToString.Trim = "I" Then
                DataGridView1.Rows.Item(txRows).DefaultCellStyle.ForeColor = Color.Purple
            ElseIf DataGridView1.Rows.Item(txRows).Cells.Item("VisaoSit").Value.ToString.Trim = "B" Then
                DataGridView1.Rows.Item(txRows).DefaultCellStyle.ForeColor = Color.Brown
            ElseIf DataGridView1.Rows.Item(txRows).Cells.Item("VisaoSit").Value.ToString.Trim = "O" Then
                DataGridView1.Rows.Item(txRows).DefaultCellStyle.ForeColor = Color.Blue
            End If
            If DataGridView1.Rows.Item(txRows).Cells.Item("VisaoSitSPED").Value.ToString.Trim = "C" Then
                DataGridView1.Rows.Item(txRows).DefaultCellStyle.ForeColor = Color.Red
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reapplies the colours after the user sorts a column, so each colour matches the row's own
    ''' status codes.
    ''' </summary>
    Private Sub DataGridView1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Sorted
        ColorirStatus()
    End Sub

    ''' <summary>
    ''' Returns the screen to a state where a new audit must be run. Clearing the columns also
    ''' removes every row, and the filter group and day are reset.
    ''' </summary>
    Private Sub LimpaTela()
        If cmbManutencao.Items.Count <> 0 Then
            cmbManutencao.SelectedIndex = 0
        End If
        ' With no columns left, the Columns.Count > 0 checks elsewhere skip FormataGrid until an
        ' audit call adds columns again.
        DataGridView1.Columns.Clear()
        cmbErros.Items.Clear()
        cmbCaixaEntrada.SelectedIndex = -1
        frmFiltros.Enabled = False
        txtDia.Text = ""
    End Sub

    ''' <summary>
    ''' Changing the month drops the current grid, so results from another month can never be
    ''' filtered or corrected against the new month's Ano and Mes.
    ''' </summary>
    Private Sub txtCompetencia_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompetencia.ValueChanged
        LimpaTela()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Filters in two passes over all rows. The inbox pass runs only while cmbCaixaEntrada is
    ''' enabled and hides rows from other inboxes. The error pass then hides rows whose LogAuditoria
    ''' does not contain the chosen code. The routines that follow skip rows with Visible False.
    ''' </summary>
    Private Sub btnAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicar.Click
        cmbManutencao.SelectedIndex = 0
        If cmbErros.Text.Trim.Length = 0 Then
            MsgBox("Selecione Uma Opção na combo de  Erro/Alerta Para Filtrar", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Dim CaixaEntrada As String = ""
        If cmbCaixaEntrada.Enabled = True Then
            Dim caixa As String
            caixa = cmbCaixaEntrada.Text
            For iRowGrid As Integer = 0 To DataGridView1.Rows.Count - 1
                ' The grid does not allow hiding the row that holds the current cell, so the
                ' current cell is cleared before any change to Visible.
                DataGridView1.CurrentCell = Nothing
                DataGridView1.Rows(iRowGrid).Visible = True
                If caixa <> "<todas as caixas de entrada que tenho permissão>" Then
                    ' The inbox is the text after the last "-". An entry "Loja Centro-12" gives
                    ' "12", which is compared with each row's trimmed Identificacao.
                    Dim sSplit As String() = caixa.Trim.Split("-")
                    CaixaEntrada = sSplit(sSplit.Length - 1)
                    If DataGridView1.Rows.Item(iRowGrid).Cells.Item("Identificacao").Value.ToString.Trim <> CaixaEntrada Then
                        DataGridView1.Rows(iRowGrid).Visible = False
                    End If
                End If
            Next iRowGrid
        End If
        ' The error code is the trimmed text before the first "-". "08 - PLU com totalizadores"
        ' gives "08".
        Dim sSplit1 As String() = cmbErros.Text.Trim.Split("-")
        Dim sErro As String = sSplit1(0).Trim
        For iRowGrid As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.CurrentCell = Nothing
            ' Rows are shown again only when no particular inbox was chosen. A row hidden by the
            ' inbox pass therefore stays hidden, and the error pass can only hide more rows.
            If CaixaEntrada.Trim.Length = 0 Then
                DataGridView1.Rows(iRowGrid).Visible = True
            End If
            If cmbErros.Text.Trim <> "<todos erros/alertas>" Then
                ' This is a plain substring test on the pipe-separated log: the row stays visible
                ' if the code text appears anywhere in it.
                If DataGridView1.Rows.Item(iRowGrid).Cells.Item("LogAuditoria").Value.ToString.Trim.IndexOf(sErro) = -1 Then
                    DataGridView1.Rows(iRowGrid).Visible = False
                End If
            End If
        Next iRowGrid
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Builds the explanation box for the row being entered. Each non-empty code in LogAuditoria is
    ''' split on "|" and turned into text by RetornaDescricaoErrosAlertasECF, with "  /  " between
    ''' the texts. For example, "08|13" gives "desc 08  /  desc 13". The last Sefaz message is added
    ''' for VisaoSit E, and a note is added for SPED status C.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        txtErro.Text = ""
        Dim LogAuditoria As String
        LogAuditoria = DataGridView1.Rows.Item(e.RowIndex).Cells.Item("LogAuditoria").Value.ToString.Trim
        ' When the log is empty the handler returns here, so the Sefaz and SPED notes below appear
        ' only for rows that also have logged codes.
        If LogAuditoria.Trim.Length = 0 Then
            Exit Sub
        End If
        Dim Arquivos As New Arquivos
        Dim sSplit1 As String() = LogAuditoria.Split("|")
        For txLogAud1 As Integer = 0 To sSplit1.Length - 1
            If sSplit1(txLogAud1).Trim.Length <> 0 Then
                If txtErro.Text.Trim.Length = 0 Then
                    txtErro.Text &= Arquivos.RetornaDescricaoErrosAlertasECF(sSplit1(txLogAud1))
                Else
                    txtErro.Text &= "  /  " & Arquivos.RetornaDescricaoErrosAlertasECF(sSplit1(txLogAud1))
                End If
            End If
        Next txLogAud1
        If DataGridView1.Rows.Item(e.RowIndex).Cells.Item("VisaoSit").Value.ToString.Trim = "E" Then
            If txtErro.Text.Trim.Length = 0 Then
                txtErro.Text &= DataGridView1.Rows.Item(e.RowIndex).Cells.Item("UltimaMensagemSefaz").Value.ToString.Trim
            Else
                txtErro.Text &= "  /  " & DataGridView1.Rows.Item(e.RowIndex).Cells.Item("UltimaMensagemSefaz").Value.ToString.Trim
            End If
        End If
        If DataGridView1.Rows.Item(e.RowIndex).Cells.Item("VisaoSitSPED").Value.ToString.Trim = "C" Then
            If txtErro.Text.Trim.Length = 0 Then
                txtErro.Text &= "Arquivo 'Condenado' para o SPED"
            Else
                txtErro.Text &= "  /  Arquivo 'Condenado' para o SPED"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Before saving, it resets both filters to their first entries and runs btnAplicar_Click,
    ''' which makes the rows visible again. It then saves the audit for WorkStation, Ano and Mes
    ''' and, on success, clears the screen.
    ''' </summary>
    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("Não Existe Movimento Auditado na GRID Para Salvar", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        cmbErros.SelectedIndex = 0
        If cmbCaixaEntrada.Enabled = True Then
            cmbCaixaEntrada.SelectedIndex = 0
        End If
        btnAplicar_Click(sender, e)
        Dim Arquivos As New Arquivos
        Dim Ano As String = Format(txtCompetencia.Value.Year, "0000")
        Dim Mes As String = Format(txtCompetencia.Value.Month, "00")
        Arquivos.Identificacao = Identificacao
        If Arquivos.SalvarAuditoria(WorkStation, Ano, Mes) Then
            MsgBox("Auditoria Processada Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
            LimpaTela()
        End If
    End Sub

    ''' <summary>
    ''' Makes the day two digits and checks it against the chosen month. "5" becomes "05", and text
    ''' with no number becomes "00", which is cleared. Day 31 in a 30-day month fails IsDate and is
    ''' also cleared.
    ''' </summary>
    Private Sub txtDia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.Leave
        txtDia.Text = Format(Val(txtDia.Text), "00")
        If txtDia.Text = "00" Then
            txtDia.Text = ""
            Exit Sub
        End If
        Dim Competencia As String = txtDia.Text & "/" & Format(txtCompetencia.Value, "MM") & "/" & Format(txtCompetencia.Value, "yyyy")
        If Not IsDate(Competencia) Then
            MsgBox("Dia Inválido Na Competência", MsgBoxStyle.Exclamation, "MENSAGEM")
            txtDia.Text = ""
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' For each selected, visible row that has logged codes, reads the file through
    ''' Arquivos.LerConteudoArquivo and writes it to the fixed folder under its NroFabricacao. It
    ''' collects the ECF numbers and one audit key per logged code, then opens frmValida with both
    ''' pipe-joined lists.
    ''' </summary>
    Private Sub RelatorioAudit()
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Não Existe Arquivo Selecionado", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' The folder is created on demand, so the first report on a machine does not fail on a
        ' missing directory.
        Dim Pasta As String = "C:\Temp"
        If Not System.IO.Directory.Exists(Pasta) Then
            System.IO.Directory.CreateDirectory(Pasta)
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim encoding As System.Text.Encoding
        encoding = System.Text.Encoding.GetEncoding(1252)

        Dim Arquivo As String = ""
        Dim ListaArquivos As String = ""
        Dim ListaArquivosPKAuditoria As String = ""

        ' SelectedRows can include rows hidden by btnAplicar, so visibility is checked here, and
        ' rows with an empty log are skipped as having nothing to report.
        For tx As Integer = 0 To DataGridView1.SelectedRows.Count - 1

            If Not DataGridView1.SelectedRows.Item(tx).Visible Then
                Continue For
            End If
            If DataGridView1.SelectedRows.Item(tx).Cells.Item("LogAuditoria").Value.ToString.Trim.Length = 0 Then
                Continue For
            End If

            ' The file name is just the ECF number. Two selected rows for the same ECF write to
            ' the same path, and the later row replaces the earlier file.
            Arquivo = Pasta & "\" & DataGridView1.SelectedRows.Item(tx).Cells.Item("NroFabricacao").Value.ToString.Trim

            Dim Conteudo As String = ""

            Dim Arquivos As New Arquivos
            Arquivos.Identificacao = DataGridView1.SelectedRows.Item(tx).Cells.Item("Identificacao").Value.ToString.Trim
            Arquivos.Modelo = "ECF"
            Arquivos.NroFabricacao = DataGridView1.SelectedRows.Item(tx).Cells.Item("NroFabricacao").Value.ToString.Trim
            Arquivos.DataMovimento = CDate(DataGridView1.SelectedRows.Item(tx).Cells.Item("DataMovimento").Value.ToString.Trim)
            Arquivos.DataMovimentoAte = CDate(DataGridView1.SelectedRows.Item(tx).Cells.Item("DataMovimento").Value.ToString.Trim)
            Arquivos.SeqRecepcao = DataGridView1.SelectedRows.Item(tx).Cells.Item("SeqRecepcao").Value.ToString.Trim
            If Not Arquivos.LerConteudoArquivo(Conteudo) Then
                MsgBox("Não Foi Possível Ler o Conteúdo do Arquivo: " & DataGridView1.SelectedRows.Item(tx).Cells.Item(4).Value.ToString.Trim)
                ' A read failure only asks whether to continue when several rows are selected.
                ' Answering No leaves without opening the validation form.
                If DataGridView1.SelectedRows.Count > 1 Then
                    If MsgBox("Deseja Continuar ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
            Else
                ' The False argument overwrites any existing file, and the encoding is the code
                ' page chosen above.
                Dim sw As New System.IO.StreamWriter(Arquivo, False, encoding)
                sw.Write(Conteudo)
                sw.Close()
                ListaArquivos &= DataGridView1.SelectedRows.Item(tx).Cells.Item("NroFabricacao").Value.ToString.Trim & "|"
                Dim sSplit1 As String() = DataGridView1.SelectedRows.Item(tx).Cells.Item("LogAuditoria").Value.ToString.Trim.Split("|")
                For txLogAud1 As Integer = 0 To sSplit1.Length - 1
                    If sSplit1(txLogAud1).Trim.Length <> 0 Then
                        Dim PKAuditoria As String
                        ' Keys are six "+" segments: workstation, inbox, movement date, ECF,
                        ' sequence and error code. A row logged "08|13" adds two keys that differ
                        ' only in the last segment.
                        PKAuditoria = WorkStation & "+"
                        PKAuditoria &= DataGridView1.SelectedRows.Item(tx).Cells.Item("Identificacao").Value.ToString.Trim & "+"
                        PKAuditoria &= DataGridView1.SelectedRows.Item(tx).Cells.Item("DataMovimento").Value.ToString.Trim & "+"
                        PKAuditoria &= DataGridView1.SelectedRows.Item(tx).Cells.Item("NroFabricacao").Value.ToString.Trim & "+"
                        PKAuditoria &= DataGridView1.SelectedRows.Item(tx).Cells.Item("SeqRecepcao").Value.ToString.Trim & "+"
                        PKAuditoria &= sSplit1(txLogAud1).Trim
                        ListaArquivosPKAuditoria &= PKAuditoria & "|"
                    End If
                Next txLogAud1
            End If

        Next tx
        Me.Cursor = Cursors.Default

        If ListaArquivos.Trim.Length <> 0 Then
            ' Mid removes the trailing separator, turning "A|B|" into "A|B". The key list is
            ' trimmed only when it is not empty.
            ListaArquivos = Mid(ListaArquivos, 1, Len(ListaArquivos) - 1)
            If ListaArquivosPKAuditoria.Trim.Length <> 0 Then
                ListaArquivosPKAuditoria = Mid(ListaArquivosPKAuditoria, 1, Len(ListaArquivosPKAuditoria) - 1)
            End If
            Dim FormVal As New frmValida
            FormVal.Text = "(VALID) - Validação de Arquivos da ECF   (" & Identificacao & ")"
            FormVal.Identificacao = Identificacao
            FormVal.ListaArquivos = ListaArquivos
            FormVal.ListaArquivosPKAuditoria = ListaArquivosPKAuditoria
            FormVal.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Exports the whole grid through Funcoes.ExportToExcel after a Yes/No confirmation.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("Não Há Registros Listados/Selecionados Para Expotar", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        If MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." & vbNewLine & vbNewLine & "Exportar?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor be drawn before the export starts.
        Application.DoEvents()
        Funcoes.ExportToExcel(DataGridView1, "", False, False)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lists the stored audit in mode "L" with no ECF or sequence. Unlike processing, an empty day
    ''' is allowed once the user confirms listing the whole month, and nothing is saved afterwards.
    ''' </summary>
    Private Sub btnConsultarAuditoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultarAuditoria.Click
        If Val(txtDia.Text) = 0 Then
            If MsgBox("Nenhum Dia Especifico para Listar. Deseja Listar Toda a Competencia?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Dim Competencia As String = "01/" & txtCompetencia.Text
        Me.Cursor = Cursors.WaitCursor
        Dim Arquivos As New Arquivos
        Dim Ano As String = Format(txtCompetencia.Value.Year, "0000")
        Dim Mes As String = Format(txtCompetencia.Value.Month, "00")
        Try
            Arquivos.Identificacao = Identificacao
            ' If the listing call returns False, the Exit Sub still passes through Finally, so the
            ' cursor is restored.
            If Not Arquivos.ProcessarAuditoria(DataGridView1, cmbErros, WorkStation, Ano, Mes, txtDia.Text, "L", "", "", TSPED, False) Then
                Exit Sub
            End If
            If DataGridView1.Columns.Count > 0 Then
                FormataGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Needs the error filter to start with "08". It gathers a five-segment key (no error code) for
    ''' each selected, visible row whose log contains "08", and passes the pipe-joined keys to
    ''' frmRaldaTor03Manut as a modal dialog.
    ''' </summary>
    Private Sub TrocarTotalizador()
        If Mid(cmbErros.Text.Trim, 1, 2) <> "08" Then
            MsgBox("Opção Válida Apenas para Arquivos Filtrados com Erro 13", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Dim ListaArquivosPKAuditoria As String = ""

        For irow As Integer = 0 To DataGridView1.SelectedRows.Count - 1
            If Not DataGridView1.SelectedRows.Item(irow).Visible Then
                Continue For
            End If
            If DataGridView1.SelectedRows.Item(irow).Cells.Item("LogAuditoria").Value.ToString.Trim.IndexOf("08") < 0 Then
                Continue For
            End If
            Dim PKAuditoria As String
            PKAuditoria = WorkStation & "+"
            PKAuditoria &= DataGridView1.SelectedRows.Item(irow).Cells.Item("Identificacao").Value.ToString.Trim & "+"
            PKAuditoria &= DataGridView1.SelectedRows.Item(irow).Cells.Item("DataMovimento").Value.ToString.Trim & "+"
            PKAuditoria &= DataGridView1.SelectedRows.Item(irow).Cells.Item("NroFabricacao").Value.ToString.Trim & "+"
            PKAuditoria &= DataGridView1.SelectedRows.Item(irow).Cells.Item("SeqRecepcao").Value.ToString.Trim
            ListaArquivosPKAuditoria &= PKAuditoria & "|"
        Next irow

        ' The list is empty when no selected row passed both checks, and then the dialog is not
        ' opened.
        If ListaArquivosPKAuditoria.Trim.Length = 0 Then
            MsgBox("Nenhum Arquivo Selecionado Com Erro: 8 - PLU com totalizadores diferentes entre si", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim FormManut As New frmRaldaTor03Manut
        FormManut.Identificacao = Identificacao
        FormManut.ListaArquivosPKAuditoria = ListaArquivosPKAuditoria
        FormManut.ShowDialog()

    End Sub

    ''' <summary>
    ''' Any change of error filter resets the corrective action, so an action chosen for one filter
    ''' cannot run against rows filtered for another.
    ''' </summary>
    Private Sub cmbErros_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbErros.SelectedIndexChanged
        cmbManutencao.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Needs the error filter to start with "11". After a confirmation whose default is No, it
    ''' calls Arquivos.AssumirErro for each selected, visible row with that two-character code. It
    ''' then clears the screen so the audit has to be redone to show the new status.
    ''' </summary>
    Private Sub ExecutarJustificar()
        If Mid(cmbErros.Text.Trim, 1, 2) <> "11" Then
            MsgBox("Opção Válida Apenas para Arquivos Filtrados com Erro 11", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Não Existe Movimento Auditado na GRID Para Salvar", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If MsgBox("Deseja Assumir Este Erro como Correto para a Visão Situacional do SPED?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim Arquivos As New Arquivos
        Dim Ano As String = Format(txtCompetencia.Value.Year, "0000")
        Dim Mes As String = Format(txtCompetencia.Value.Month, "00")
        Dim Dia As String = ""
        Dim Erro As String = Mid(cmbErros.Text.Trim, 1, 2)

        ' One Arquivos instance serves every row, and its identifying properties are overwritten
        ' before each AssumirErro call.
        For irow As Integer = 0 To DataGridView1.SelectedRows.Count - 1
            If Not DataGridView1.SelectedRows.Item(irow).Visible Then
                Continue For
            End If

            Arquivos.Identificacao = DataGridView1.SelectedRows.Item(irow).Cells.Item("Identificacao").Value.ToString.Trim
            Arquivos.DataMovimento = DataGridView1.SelectedRows.Item(irow).Cells.Item("DataMovimento").Value.ToString.Trim
            ' The day is taken from the row's own DataMovimento, for example "07". Rows from
            ' different days in one selection are each assumed for their own day.
            Dia = Format(CDate(DataGridView1.SelectedRows.Item(irow).Cells.Item("DataMovimento").Value.ToString.Trim), "dd")
            Arquivos.NroFabricacao = DataGridView1.SelectedRows.Item(irow).Cells.Item("NroFabricacao").Value.ToString.Trim
            Arquivos.SeqRecepcao = DataGridView1.SelectedRows.Item(irow).Cells.Item("SeqRecepcao").Value.ToString.Trim

            ' The first failure stops the loop. Rows handled earlier stay assumed, and the screen
            ' is not cleared.
            If Not Arquivos.AssumirErro(WorkStation, Ano, Mes, Dia, Erro) Then
                MsgBox("Problemas ao Assumir este Erro como 'Corretos para SPED'! Processo Interrompido!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

        Next irow
        MsgBox("Erros Assumidos Como 'Corretos para SPED' - Refaça a Auditoria para Mudança da Visão Situacional para SPED!", MsgBoxStyle.Exclamation, "MENSAGEM")
        LimpaTela()
    End Sub

    ''' <summary>
    ''' On a right-click, shows the popup menu only when the first selected cell is in NroFabricacao
    ''' and its row is red. The check uses the selection, not the cell under the pointer, and the
    ''' menu appears at the click position.
    ''' </summary>
    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If DataGridView1.Rows.Count = 0 Then Exit Sub
            If DataGridView1.SelectedCells.Count = 0 Then
                MsgBox("Não Existem Celulas (linhas/colunas) selecionadas", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
            If DataGridView1.Columns(DataGridView1.SelectedCells(0).ColumnIndex).Name <> "NroFabricacao" Then
                Exit Sub
            End If
            ' Red comes only from ColorirStatus (VisaoSit E or VisaoSitSPED C). Rows in any other
            ' colour get a message instead of the menu.
            If DataGridView1.Rows.Item(DataGridView1.SelectedCells(0).RowIndex).DefaultCellStyle.ForeColor <> Color.Red Then
                MsgBox("ECF Não Possui Erros. Não é necessário Audita-la novamente.", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
            mnuPopup.Show(DataGridView1, New Point(e.X, e.Y))
        End If
    End Sub

    ''' <summary>
    ''' Needs the filter to start with "12" or "13". For each selected, visible row it loads the
    ''' file with MideFen.LerArquivoECF, makes sure an E12 row exists, and rebuilds E13 from E14 and
    ''' E15 with GerarRegistrosE13. It then saves the E13 and E12 lines and re-audits that ECF.
    ''' Failures for a row are collected in Msg and the loop moves on.
    ''' </summary>
    Private Sub CalcularE13E12()
        If Mid(cmbErros.Text.Trim, 1, 2) <> "13" And Mid(cmbErros.Text.Trim, 1, 2) <> "12" Then
            MsgBox("Opção Válida Apenas para Arquivos Filtrados com Erro 13", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Não Existe Movimento Auditado na GRID Para Salvar", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If MsgBox("Deseja Calcular os Totalizadores para o REgistro E13 e Salvar a Venda Bruta do dia no E12 ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim Msg As String = ""

        For irow As Integer = 0 To DataGridView1.SelectedRows.Count - 1
            If Not DataGridView1.SelectedRows.Item(irow).Visible Then
                Continue For
            End If

            Dim Caixa As String = DataGridView1.SelectedRows.Item(irow).Cells.Item("Identificacao").Value.ToString.Trim
            Dim Dia As String = DataGridView1.SelectedRows.Item(irow).Cells.Item("DataMovimento").Value.ToString.Trim
            Dim DataMovimento As String = DataGridView1.SelectedRows.Item(irow).Cells.Item("DataMovimento").Value.ToString.Trim
            Dim ECF As String = DataGridView1.SelectedRows.Item(irow).Cells.Item("NroFabricacao").Value.ToString.Trim
            Dim Seq As String = DataGridView1.SelectedRows.Item(irow).Cells.Item("SeqRecepcao").Value.ToString.Trim
            lblObs.Text = "Calculando E13 do Arquivo: " & ECF & " - Data: " & Dia
            ' DoEvents repaints lblObs so the user sees which file is being worked on during the
            ' long loop.
            Application.DoEvents()

            Dim E13E14E15 As MideFen.LerArquivoECF
            Dim Msg1 As String = ""
            ' The grid's DataMovimento text is passed twice, once as Dia and once as
            ' DataMovimento. Msg1 receives the reader's own message and is not read afterwards.
            E13E14E15 = New MideFen.LerArquivoECF(My.Settings.ConnectionStringDB, Caixa, ECF, Dia, DataMovimento, Seq, "", Msg1, False)

            ' When the file has no E12 row, one is built. Fields c3 and c4 come from the first E02
            ' row, with c5 from its c13. Without E02 they come from the first E14 row, and without
            ' that from the first E15 row, with c5 set to "01". Fields c6 to c13 get fixed values,
            ' and the two date fields come from Dia.
            If E13E14E15.DataSet.Tables("E12").Rows.Count = 0 Then
                Dim Row As DataRow = E13E14E15.DataSet.Tables("E12").NewRow
                Row("c1") = "E12"
                Row("c2") = ECF
                If E13E14E15.DataSet.Tables("E02").Rows.Count > 0 Then
                    Row("c3") = E13E14E15.DataSet.Tables("E02").Rows.Item(0).Item("c3").ToString.Trim
                    Row("c4") = E13E14E15.DataSet.Tables("E02").Rows.Item(0).Item("c4").ToString.Trim
                    Row("c5") = E13E14E15.DataSet.Tables("E02").Rows.Item(0).Item("c13").ToString.Trim
                Else
                    If E13E14E15.DataSet.Tables("E14").Rows.Count > 0 Then
                        Row("c3") = E13E14E15.DataSet.Tables("E14").Rows.Item(0).Item("c3").ToString.Trim
                        Row("c4") = E13E14E15.DataSet.Tables("E14").Rows.Item(0).Item("c4").ToString.Trim
                        Row("c5") = "01"
                    Else
                        Row("c3") = E13E14E15.DataSet.Tables("E15").Rows.Item(0).Item("c3").ToString.Trim
                        Row("c4") = E13E14E15.DataSet.Tables("E15").Rows.Item(0).Item("c4").ToString.Trim
                        Row("c5") = "01"
                    End If
                End If
                Row("c6") = "000001"
                Row("c7") = "000001"
                Row("c8") = "000001"
                ' The dates are stored as yyyy/MM/dd text, and CDate parses them back when the E12
                ' line is written below.
                Row("c9") = Format(CDate(Dia), "yyyy/MM/dd")
                Row("c10") = Format(CDate(Dia), "yyyy/MM/dd")
                Row("c11") = "23:59:00"
                Row("c12") = "00000000000000"
                Row("c13") = "N"
                E13E14E15.DataSet.Tables("E12").Rows.Add(Row)
            End If
            ' Copying E13 and then clearing its rows keeps its schema only, so GerarRegistrosE13
            ' fills a fresh E13 from the copied E14 and E15. The loaded dataset's own tables are
            ' left as they were.
            Dim DataSet As New DataSet

            Dim E13 As New DataTable
            E13 = E13E14E15.DataSet.Tables("E13").Copy
            E13.Rows.Clear()
            DataSet.Tables.Add(E13)

            Dim E14 As New DataTable
            E14 = E13E14E15.DataSet.Tables("E14").Copy
            DataSet.Tables.Add(E14)

            Dim E15 As New DataTable
            E15 = E13E14E15.DataSet.Tables("E15").Copy
            DataSet.Tables.Add(E15)

            ' Each stage rethrows with the ECF, the date and the stage name. The outer Catch turns
            ' that into one line of Msg, so one bad row does not stop the others.
            Try
                Try
                    E13E14E15.GerarRegistrosE13(DataSet, -1, False)
                Catch Ex1 As Exception
                    Throw New Exception("Erro Calculando E13: ECF = " & ECF & " - Data: " & Dia & " - " & Ex1.Message)
                End Try

                Dim Qtde As String = ""
                Dim ValorTotE13 As String = ""
                Dim TypeTotE13 As String = ""
                Dim ValorTotE13Sum As String = ""
                Dim LinhaAux As String = ""

                ' Each E13 row becomes fixed-width text: "E13", ECF padded to 20, one character,
                ' 20 characters, then 2 and 6 digits from the E12 row, the 7-character type from
                ' c7, and the amount. Rows are joined by "|". With a comma decimal separator the
                ' amount is 13 digits: "1234,5" gives 1234.5, formatted "00000001234,50" and then
                ' "0000000123450".
                For i As Integer = 0 To DataSet.Tables("E13").Rows.Count - 1
                    LinhaAux &= "E13"
                    LinhaAux &= Mid(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c2").ToString.Trim & Space(20), 1, 20)
                    LinhaAux &= Mid(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c3").ToString.Trim & Space(1), 1, 1)
                    LinhaAux &= Mid(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c4").ToString.Trim & Space(20), 1, 20)
                    LinhaAux &= Format(Val(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c5").ToString.Trim), "00")
                    LinhaAux &= Format(Val(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c6").ToString.Trim), "000000")
                    LinhaAux &= Mid(DataSet.Tables("E13").Rows(i).Item("c7").ToString.Trim & Space(7), 1, 7)
                    LinhaAux &= Format(Val(DataSet.Tables("E13").Rows(i).Item("c8").ToString.Replace(",", ".")), "00000000000.00").Replace(",", "")
                    LinhaAux &= "|"

                    TypeTotE13 = DataSet.Tables("E13").Rows(i).Item("c7").ToString.Trim.ToUpper
                    ValorTotE13 = Format(Val(DataSet.Tables("E13").Rows(i).Item("c8").ToString.Replace(",", ".")), "00000000000.00").Replace(",", "")

                    ' These tests match substrings, so any type containing one of these fragments
                    ' is written into the E13 line but left out of the sum.
                    If TypeTotE13.IndexOf("AT") >= 0 Or TypeTotE13.IndexOf("AS") >= 0 Or TypeTotE13.IndexOf("OPNF") >= 0 Or TypeTotE13.IndexOf("DO") >= 0 Or TypeTotE13.IndexOf("AO") >= 0 Or TypeTotE13.IndexOf("CAN-O") >= 0 Or TypeTotE13.IndexOf("IOF") >= 0 Then  'não totaliza
                        Continue For
                    Else
                        ' The running total is kept as text. Example: an empty sum plus
                        ' 0000000123450 / 100 gives 1234.5, formatted "1234,50". The next row
                        ' turns the comma back into a point so Val can read it again.
                        ValorTotE13Sum = Format(Val(ValorTotE13Sum.Replace(",", ".")) + Val(ValorTotE13.Trim.Replace(",", ".")) / 100, "#0.00")
                    End If
                Next i
                ' Removes the final "|" left by the last row.
                LinhaAux = Mid(LinhaAux, 1, LinhaAux.Length - 1)

                ' Builds the E12 line from its row 0, with the summed amount in place of c12. CDbl
                ' reads "1234,50" as 1234.5, and times 100 gives "00000000123450". The time field
                ' loses its colons, so "23:59:00" becomes "235900".
                Dim TotE12 As String = ""
                TotE12 &= E13E14E15.DataSet.Tables("E12").Rows(0).Item("c1").ToString.Trim
                TotE12 &= Mid(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c2").ToString.Trim & Space(20), 1, 20)
                TotE12 &= Mid(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c3").ToString.Trim & Space(1), 1, 1)
                TotE12 &= Mid(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c4").ToString.Trim & Space(20), 1, 20)
                TotE12 &= Format(Val(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c5").ToString.Trim), "00")
                TotE12 &= Format(Val(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c6").ToString.Trim), "000000")
                TotE12 &= Format(Val(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c7").ToString.Trim), "000000")
                TotE12 &= Format(Val(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c8").ToString.Trim), "000000")
                TotE12 &= Format(CDate(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c9").ToString.Trim), "yyyyMMdd")
                TotE12 &= Format(CDate(E13E14E15.DataSet.Tables("E12").Rows(0).Item("c10").ToString.Trim), "yyyyMMdd")
                TotE12 &= E13E14E15.DataSet.Tables("E12").Rows(0).Item("c11").ToString.Trim.Replace(":", "")
                TotE12 &= Format(Val(CDbl(ValorTotE13Sum) * 100), "00000000000000")
                TotE12 &= E13E14E15.DataSet.Tables("E12").Rows(0).Item("c13").ToString.Trim

                'Salvar E13/E12
                Dim Arquivos As New Arquivos
                ' These properties tell Arquivos which stored file the save calls below write to.
                Arquivos.Identificacao = Caixa
                Arquivos.Modelo = "ECF"
                Arquivos.NroFabricacao = ECF
                Arquivos.DataMovimento = Dia
                Arquivos.DataMovimentoAte = DataMovimento
                Arquivos.SeqRecepcao = Seq

                'Salvar E13
                Try
                    lblObs.Text = "Salvando E13 do Arquivo: " & ECF & " - Data: " & Dia
                    Application.DoEvents()
                    ' E13 is saved before E12. If the E13 save throws, the E12 save and the
                    ' re-audit are skipped for this row.
                    Arquivos.SalvarE021213(LinhaAux, "E13", WorkStation, My.Settings.UsuarioLogin)
                Catch ex As Exception
                    Throw New Exception("Salvando E13 - ECF = " & ECF & " - Data: " & Dia & " - " & ex.Message)
                End Try

                'Salvar E12
                Try
                    lblObs.Text = "Salvando E12 do Arquivo: " & ECF & " - Data: " & Dia
                    Application.DoEvents()
                    Arquivos.SalvarE021213(TotE12, "E12", WorkStation, My.Settings.UsuarioLogin)
                Catch ex As Exception
                    Throw New Exception("Salvando E12 - ECF = " & ECF & " - Data: " & Dia & " - " & ex.Message)
                End Try

                'ReAuditar
                Dim Competencia As String = "01/" & txtCompetencia.Text
                Dim Ano As String = Format(txtCompetencia.Value.Year, "0000")
                Dim Mes As String = Format(txtCompetencia.Value.Month, "00")
                Dim Dia1 As String = Format(CDate(Dia), "dd")
                Try
                    lblObs.Text = "Re-Auditando Arquivo: " & ECF & " - Data: " & Dia
                    Application.DoEvents()
                    ' Re-audits only this ECF and sequence for its own day. The final argument is
                    ' True here, whereas the process button passes False. A False result is turned
                    ' into an exception so it is reported in Msg like the other stages.
                    If Not Arquivos.ProcessarAuditoria(DataGridView1, cmbErros, WorkStation, Ano, Mes, Dia1, "P", ECF, Seq, TSPED, True) Then
                        Throw New Exception("Não Foi Possivel Encadear a Auditoriaria")
                    End If
                Catch ex As Exception
                    Throw New Exception("Auditando - ECF = " & ECF & " - Data: " & Dia & " - " & ex.Message)
                End Try
            Catch ExLinha As Exception
                Msg &= ExLinha.Message.Trim & vbNewLine
            End Try
        Next irow
        lblObs.Text = "Observação: Clique com botão da Direita no Nro de Fabricação da ECF com Erro (linha vermelha) para Auditar somente a respectiva ECF."
        ' With no collected errors it reports success and clears the screen. Otherwise frmMsg
        ' shows one line per failed row, and the grid stays as it is.
        If Msg.Trim.Length = 0 Then
            MsgBox("Registros Calculados e Auditoria Refeita! Faça o Refresh da Grid para Verificar o Resultado!", MsgBoxStyle.Exclamation, "MENSAGEM")
            LimpaTela()
        Else
            Dim frmMsg As New MideFen.frmMsg
            frmMsg.Texto = Msg
            frmMsg.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the exact text of the chosen item, so these strings must match the ones added
    ''' in the Load handler.
    ''' </summary>
    Private Sub btnExecutar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecutar.Click
        If cmbManutencao.Text.Trim.Length = 0 Then
            MsgBox("Selecione uma Opçao na Combo de Ação Corretiva", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If cmbManutencao.Text = "Trocar Totalizador de PLUs" Then
            Call TrocarTotalizador()
        ElseIf cmbManutencao.Text = "Assumir Erro" Then
            Call ExecutarJustificar()
        ElseIf cmbManutencao.Text = "Gerar Relatorio Auditoria" Then
            Call RelatorioAudit()
        ElseIf cmbManutencao.Text = "Corrigir Erro 13" Then
            Call CalcularE13E12()
        End If
    End Sub


End Class

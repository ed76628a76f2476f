' Lets the user load, edit, check and save per-nozzle counter readings in a grid, where each row's
' sales volume is its closing value minus its opening value minus its calibration volume. The
' combo's first letter ("D" day, "B" nozzle, "I" date range) becomes ModoDeEntrada and decides
' which filters are enabled, how the grid is formatted and what is passed on. All database work
' goes through a new MideFen.LMC2, built from the connection setting, CaixaEntrada and txtDe's
' year and month, for loading, saving, splitting, deleting, checking tanks and nozzles, and
' building templates. A caller can fill TanqueFiltrado and DataMovimento before showing the form.
' Load then fixes the date, fills the grid, hides rows of other tanks, and after a save returns
' the summed sales in VOL_SAIDAS and closes.
Imports MideFen
Public Class frmRFDMonitorLMC1320_2

    ''' <summary>
    ''' Shared helper used for CNPJ/CPF checks, numeric parsing, the Excel provider string and grid
    ''' export.
    ''' </summary>
    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes
    ''' <summary>
    ''' Holds "D", "B" or "I", taken from the first character of the combo text by
    ''' cmbModo_SelectedIndexChanged. It is passed to every LMC2 grid and save call and to
    ''' FormataDataGridView.
    ''' </summary>
    Private ModoDeEntrada As String = ""

    ''' <summary>
    ''' Passed as the second argument to every LMC2 constructor in this form.
    ''' </summary>
    Public CaixaEntrada As String = ""
    Public ConnectionStringSPED As String = "" 'Conexao ao Banco de Dados SPED para Carga das Tabelas Tan Produtos e Itens
    ''' <summary>
    ''' When this or PRD equals "S" and ConnectionStringSPED is filled, product codes are looked up
    ''' both in cell validation and in spreadsheet import.
    ''' </summary>
    Public TSPED As String = ""
    Public PRD As Object 'S OU N para execucao da validacao de itens existentes no Tan_Itens - ver validating da grade e carrega da grade

    ''' <summary>
    ''' When filled, FormataDataGridView hides rows of other tanks in "D" mode, and a successful
    ''' save sums VOL_VENDAS into VOL_SAIDAS and closes the form instead of showing a message.
    ''' </summary>
    Public TanqueFiltrado As String = "" 'filtra om o tanque especificado
    ''' <summary>
    ''' Parsed with CDate in Form_Load whenever it or TanqueFiltrado is filled, so it must then hold
    ''' a readable date.
    ''' </summary>
    Public DataMovimento As String = ""
    ''' <summary>
    ''' Output for a caller. It is reset to "" on a filtered load and set to the "#0.000" total of
    ''' visible sales after a filtered save. Being a public field, it can still be read after the
    ''' form is disposed.
    ''' </summary>
    Public VOL_SAIDAS As String = ""

#Region " EVENTOS "

    ''' <summary>
    ''' Setting SelectedIndex to 0 after Items.Clear raises cmbModo_SelectedIndexChanged, so
    ''' ModoDeEntrada is already "D" before any refresh below.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cmbModoDeEntrada.Items.Clear()
        cmbModoDeEntrada.Items.Add("Dia Selecionado (default)")
        cmbModoDeEntrada.Items.Add("Bico Específico")
        cmbModoDeEntrada.Items.Add("Intervalo de Datas")
        cmbModoDeEntrada.SelectedIndex = 0

        DataGridView1.Columns.Clear()
        btnGerarDesdobra.Enabled = False
        btnExclurDesdobra.Enabled = False

        ' Or evaluates both sides. In embedded mode the date comes from DataMovimento, mode and
        ' date are locked, and the grid is loaded at once.
        If TanqueFiltrado.Trim.Length <> 0 Or DataMovimento.Trim.Length <> 0 Then
            ' The Format then CDate round trip drops any time of day, so the picker holds midnight
            ' of that day. Setting Value also raises txtDe_ValueChanged, which clears the grid and
            ' copies the date into txtAte.
            txtDe.Value = CDate(Format(CDate(DataMovimento), "dd/MM/yyyy"))

            cmbModoDeEntrada.Enabled = False
            txtDe.Enabled = False

            VOL_SAIDAS = ""

            btnRefresh_Click(sender, e)
        Else
            ' Outside embedded mode the picker starts on yesterday.
            txtDe.Value = Now.AddDays(-1)
        End If
    End Sub

    Private Sub btnSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSair.Click
        ' Also reached from btnSalvar_Click after a filtered save, which ends the embedded
        ' session.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Year and month are padded, for example month 3 becomes "03".
        Dim LMC As New MideFen.LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, _
        Format(txtDe.Value.Year, "0000"), Format(txtDe.Value.Month, "00"))

        ' Nozzle mode needs a nozzle number. The other modes ignore an empty txtBico.
        If ModoDeEntrada = "B" And txtBico.Text.Trim.Length = 0 Then
            MsgBox("Nenhum Bico Informado!", MsgBoxStyle.Critical, "MENSAGEM")
        Else
            ' The start date goes as the picker's full ToString text in the current culture, the
            ' end as txtAte's displayed text.
            LMC.PopulaGridR1320(DataGridView1, txtDe.Value.ToString.Trim, txtAte.Text.Trim, txtBico.Text.Trim, ModoDeEntrada)

            ' FormataDataGridView indexes columns by name and would throw on a grid that came back
            ' empty, so it is skipped then.
            If DataGridView1.Columns.Count > 1 Then
                FormataDataGridView(ModoDeEntrada)
            End If

            ' In interval mode saving stays disabled. Only day and nozzle grids can be saved from
            ' here.
            If Mid(cmbModoDeEntrada.Text, 1, 1) <> "I" Then
                btnSalvar.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks every visible row first, then asks for confirmation, then hands the grid's DataTable
    ''' to LMC2.SalvarRegistroR1320. The import routine also calls it, with btnImportarTemplate as
    ''' sender.
    ''' </summary>
    Private Sub btnSalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("Não Existem Registros na GRID para Serem Salvos!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Return 'aborta o procedimento
        End If

        For i = 0 To Me.DataGridView1.Rows.Count - 1
            ' Rows hidden by the tank filter skip these checks and the later sum, but the whole
            ' DataTable, hidden rows included, still goes to the save call.
            If Me.DataGridView1.Rows(i).Visible Then
                ' Val reads only a leading number, so "", "0" or text gives 0 and skips the
                ' intervention checks. A nonzero number needs a reason and needs both CNPJ_INTERV
                ' and CPF_INTERV to pass ValidaCNPJ_CPF. Or evaluates all three tests.
                If Val(Me.DataGridView1.Rows(i).Cells("NR_INTERV").Value.ToString.Trim) <> 0 Then
                    If Me.DataGridView1.Rows(i).Cells("MOT_INTERV").Value.ToString.Trim.Length = 0 Or Not Funcoes.ValidaCNPJ_CPF(Me.DataGridView1.Rows(i).Cells("CNPJ_INTERV").Value.ToString.Trim) Or Not Funcoes.ValidaCNPJ_CPF(Me.DataGridView1.Rows(i).Cells("CPF_INTERV").Value.ToString.Trim) Then
                        MsgBox("Se Intervenção informada, Todos os Dados da Intervenção Devem Ser Preenchidos Integralmente", MsgBoxStyle.Exclamation, "MENSAGEM")
                        Return
                    End If
                End If

                ' Comma becomes dot because Val only reads a dot decimal. Any code that reads as
                ' zero, such as "", "0" or "ABC", stops the whole save with the nozzle number
                ' shown.
                If Format(Val(Me.DataGridView1.Rows(i).Cells("COD_ITEM").Value.ToString.Trim.Replace(",", ".")), "#0.00") = 0 Then
                    MsgBox("Bico " & Me.DataGridView1.Rows(i).Cells("NUM_BICO").Value & " - Produto inválido/não preenchido!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Return
                End If

                ' The same zero test applies to the tank number.
                If Format(Val(Me.DataGridView1.Rows(i).Cells("NUM_TANQUE").Value.ToString.Trim.Replace(",", ".")), "#0.00") = 0 Then
                    MsgBox("Bico " & Me.DataGridView1.Rows(i).Cells("NUM_BICO").Value & " - Tanque inválido/não preenchido!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Return
                End If
            End If
        Next i
        If MsgBox("Deseja Salvar o(s) Registro(s) ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then Return

        Dim TIPO_REGISTRO As String = ""
        ' sender is late bound. Only the import path sets TIPO_REGISTRO to "XLS", and a click on
        ' the save button leaves it empty.
        If sender.name = "btnImportarTemplate" Then TIPO_REGISTRO = "XLS"

        Dim LMC As New MideFen.LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, Format(txtDe.Value.Year, "0000"), Format(txtDe.Value.Month, "00"))
        Dim dta As DataTable
        ' The grid may be bound to a DataTable (spreadsheet import, and possibly LMC2) or to
        ' something exposing tables(0). The second case is resolved late bound.
        If TypeOf DataGridView1.DataSource Is DataTable Then
            dta = DataGridView1.DataSource
        Else
            dta = DataGridView1.DataSource.tables(0)
        End If

        ' The login must be set on LMC2 before SalvarRegistroR1320 runs.
        LMC.MySettingsUsuarioLogin = My.Settings.UsuarioLogin
        If Not LMC.SalvarRegistroR1320(dta, TIPO_REGISTRO, "frmRFDMonitorLMC1320", txtDe.Value.ToString.Trim, Nothing, txtBico.Text.Trim, ModoDeEntrada) Then
            MsgBox("Dados Não Foram Salvos!", MsgBoxStyle.Information, "MENSAGEM")
        Else
            If TanqueFiltrado.Trim.Length <> 0 Then
                'somar todos os('s) vol de_vendas do dia e retornar
                Dim VOLD As String = ""
                For i = 0 To Me.DataGridView1.Rows.Count - 1
                    If Me.DataGridView1.Rows(i).Visible Then
                        ' The running total is kept as text. Each step parses it back, adds the
                        ' row's VOL_VENDAS and reformats it with three decimals. In a
                        ' comma-decimal culture, rows "100,5" and "20,25" give "100,500" and then
                        ' "120,750".
                        VOLD = Format(Val(VOLD.Replace(",", ".")) + Val(Me.DataGridView1.Rows(i).Cells("VOL_VENDAS").Value.ToString.Trim.Replace(",", ".")), "#0.000")
                    End If
                Next i

                VOL_SAIDAS = VOLD
                btnSair_Click(sender, e)
            Else
                MsgBox("Processamento Concluído!", MsgBoxStyle.Information, "MENSAGEM")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Expects the columns DT_FECH, VitimaDesdobra, NUM_BICO, desdobra, COD_ITEM, NUM_TANQUE,
    ''' VAL_ABERT, VAL_FECHA, VOL_AFERI, VOL_VENDAS, the five intervention columns, OBSERVACAO and
    ''' Editado. Any missing one throws, which the import path catches as a read error.
    ''' </summary>
    Private Sub FormataDataGridView(ByVal Modo As String)
        ' A day grid holds a single date, so the date column is hidden. Other modes can span
        ' several dates, so it is shown read-only.
        If Modo = "D" Then
            DataGridView1.Columns("DT_FECH").Visible = False

            If TanqueFiltrado.Trim.Length <> 0 Then
                For i = 0 To Me.DataGridView1.Rows.Count - 1
                    ' Tanks are compared as trimmed strings, so "1" and "01" count as different
                    ' tanks.
                    If DataGridView1.Rows(i).Cells("NUM_TANQUE").Value.ToString.Trim <> TanqueFiltrado.Trim Then
                        DataGridView1.Rows(i).Visible = False
                    End If
                Next
            End If
        Else
            DataGridView1.Columns("DT_FECH").HeaderText = "Data"
            DataGridView1.Columns("DT_FECH").ReadOnly = True
        End If

        ' Read-only because btnGerarDesdobra_Click reads it to refuse a second split on the same
        ' nozzle.
        DataGridView1.Columns("VitimaDesdobra").ReadOnly = True

        With DataGridView1
            .Columns("NUM_BICO").HeaderText = "Bico"
            .Columns("desdobra").HeaderText = "Desdobramento"
            .Columns("COD_ITEM").HeaderText = "Produto"
            .Columns("NUM_TANQUE").HeaderText = "Tanque"

            .Columns("VAL_FECHA").HeaderText = "Encerrante Fechamento"
            .Columns("VAL_ABERT").HeaderText = "Encerrante Abertura"
            .Columns("VOL_AFERI").HeaderText = "Aferição"
            .Columns("VOL_VENDAS").HeaderText = "Vendas"

            .Columns("NR_INTERV").HeaderText = "Nr. Interv."
            .Columns("MOT_INTERV").HeaderText = "Motivo Interv."
            .Columns("NOM_INTERV").HeaderText = "Nome Interventor"
            .Columns("CNPJ_INTERV").HeaderText = "CNPJ Empresa Interv."
            .Columns("CPF_INTERV").HeaderText = "CPF Técnico Interv."
            .Columns("OBSERVACAO").HeaderText = "Observação"

            ' Hidden flag that CellValidating sets to "S" when a cell is accepted.
            .Columns("Editado").Visible = False
        End With

        DataGridView1.Columns("NUM_BICO").ReadOnly = True
        DataGridView1.Columns("desdobra").ReadOnly = True
        ' Sales is never typed. It is derived in CellValidating and by the recalculation button.
        DataGridView1.Columns("VOL_VENDAS").ReadOnly = True
        DataGridView1.Columns("VAL_ABERT").ReadOnly = False
        DataGridView1.Columns("COD_ITEM").ReadOnly = False
        DataGridView1.Columns("NUM_TANQUE").ReadOnly = False
        DataGridView1.Columns("VAL_FECHA").ReadOnly = False
        DataGridView1.Columns("VOL_AFERI").ReadOnly = False
        DataGridView1.Columns("NR_INTERV").ReadOnly = False
        DataGridView1.Columns("MOT_INTERV").ReadOnly = False
        DataGridView1.Columns("NOM_INTERV").ReadOnly = False
        DataGridView1.Columns("CNPJ_INTERV").ReadOnly = False
        DataGridView1.Columns("CPF_INTERV").ReadOnly = False

        DataGridView1.Columns("NUM_BICO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns("COD_ITEM").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns("NUM_TANQUE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns("VAL_ABERT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("VOL_VENDAS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("VAL_FECHA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("VOL_AFERI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Shows DBNull cells as blank instead of the default text.
        DataGridView1.DefaultCellStyle.NullValue = ""

        ' Every column gets a centered header and DisplayedCells sizing, from either branch.
        For i = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            If i = DataGridView1.ColumnCount - 1 Then
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next i

        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = True
        DataGridView1.AllowUserToResizeRows = False

        Dim AlternatingCellStyle As New DataGridViewCellStyle
        AlternatingCellStyle.BackColor = Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        DataGridView1.AlternatingRowsDefaultCellStyle = AlternatingCellStyle

        DataGridView1.MultiSelect = False
        ' With the grid editable, the per-column ReadOnly settings above decide which cells the
        ' user can change.
        DataGridView1.ReadOnly = False
        DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
        DataGridView1.RowHeadersVisible = False

    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        ' Clears any row error left from a rejected edit once editing ends.
        DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty

    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

        ' With this handler attached, the grid does not show its own dialog for value conversion
        ' errors.
        Try
            'do nothing
        Catch x As Exception
            MsgBox(x.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs when a cell is left. A rejected value sets ErrorText and e.Cancel, which keeps the user
    ''' in the cell, and jumps to FimValidacao. An accepted value writes its normalized form back
    ''' and marks Editado "S". Sales is recomputed at the end in both cases.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating

        ' Moving through cells without editing leaves values and sales untouched.
        If Not DataGridView1.IsCurrentCellInEditMode Then
            Exit Sub
        End If

        Dim colName As String = DataGridView1.Columns(e.ColumnIndex).Name

        If colName = "COD_ITEM" Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then 'campo obrigatorio'
                sender.Rows(e.RowIndex).ErrorText = "Produto é obrigatório"
                e.Cancel = True
                GoTo FimValidacao
            End If

            ' The lookup runs only when PRD or TSPED is "S" and a lookup connection exists. A
            ' blank result from SelectItem means the code is not registered.
            If (PRD = "S" Or TSPED = "S") And ConnectionStringSPED.Trim.Length <> 0 Then
                Dim PRODUTO As New MideFen.Produtos(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDb, ConnectionStringSPED)
                Dim UNIDADE_MEDIDA As String = ""
                Dim DESCRICAO As String = ""
                If PRODUTO.SelectItem(e.FormattedValue.ToString.Trim, True, UNIDADE_MEDIDA, DESCRICAO, False, "").Trim.Length = 0 Then
                    sender.Rows(e.RowIndex).ErrorText = "Produto Não Existe Cadastrado!"
                    e.Cancel = True
                    GoTo FimValidacao
                End If
            End If

            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            sender.Rows(e.RowIndex).Cells("Editado").Value = "S"
        End If

        If colName = "NUM_TANQUE" Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then 'campo obrigatorio'
                sender.Rows(e.RowIndex).ErrorText = "Tanque é obrigatório"
                e.Cancel = True
                GoTo FimValidacao
            End If

            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            sender.Rows(e.RowIndex).Cells("Editado").Value = "S"
        End If

        If colName = "NR_INTERV" Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then 'campo obrigatorio'
                sender.Rows(e.RowIndex).ErrorText = "Número da Intervenção é obrigatório"
                e.Cancel = True
                GoTo FimValidacao
            End If

            ' Length is measured before trimming, so spaces count toward the three characters.
            If e.FormattedValue.ToString.Length > 3 Then
                sender.Rows(e.RowIndex).ErrorText = "Número da Intervenção deve ter no máximo 3 caracteres"
                e.Cancel = True
                GoTo FimValidacao
            End If

            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            sender.Rows(e.RowIndex).Cells("Editado").Value = "S"
        End If

        If colName = "MOT_INTERV" Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then 'campo obrigatorio'
                sender.Rows(e.RowIndex).ErrorText = "Motivo da Intervenção é obrigatório"
                e.Cancel = True
                GoTo FimValidacao
            End If
            If e.FormattedValue.ToString.Length > 50 Then
                sender.Rows(e.RowIndex).ErrorText = "Motivo da Intervenção deve ter no máximo 50 caracteres"
                e.Cancel = True
                GoTo FimValidacao
            End If

            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            sender.Rows(e.RowIndex).Cells("Editado").Value = "S"
        End If

        If colName = "NOM_INTERV" Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then 'campo obrigatorio'
                sender.Rows(e.RowIndex).ErrorText = "Nome do Interventor é obrigatório"
                e.Cancel = True
                GoTo FimValidacao
            End If
            If e.FormattedValue.ToString.Length > 30 Then
                sender.Rows(e.RowIndex).ErrorText = "Nome do Interventor deve ter no máximo 50 caracteres"
                e.Cancel = True
                GoTo FimValidacao
            End If

            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            sender.Rows(e.RowIndex).Cells("Editado").Value = "S"
        End If

        If colName = "CNPJ_INTERV" Then
            ' An empty CNPJ is accepted without marking the row edited. At save time, though, a
            ' nonzero intervention number still requires a valid one.
            If Not e.FormattedValue.ToString.Length = 0 Then
                ' Exactly 14 characters with no punctuation removed, so a masked CNPJ of 18
                ' characters is rejected.
                If Not e.FormattedValue.ToString.Length = 14 Then
                    sender.Rows(e.RowIndex).ErrorText = "CNPJ do Interventor deve ter 14 caracteres"
                    e.Cancel = True
                    GoTo FimValidacao
                End If

                If Not Funcoes.ValidaCNPJ_CPF(e.FormattedValue.ToString.Trim) Then
                    sender.Rows(e.RowIndex).ErrorText = "CNPJ do Interventor Inválido"
                    e.Cancel = True
                    GoTo FimValidacao
                End If

                sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
                sender.Rows(e.RowIndex).Cells("Editado").Value = "S"
            End If
        End If

        If colName = "CPF_INTERV" Then
            If Not e.FormattedValue.ToString.Length = 0 Then
                ' A CPF needs exactly 11 characters and, like the CNPJ, passes through
                ' ValidaCNPJ_CPF.
                If Not e.FormattedValue.ToString.Length = 11 Then
                    sender.Rows(e.RowIndex).ErrorText = "CPF do Interventor deve ter 11 caracteres"
                    e.Cancel = True
                    GoTo FimValidacao
                End If

                If Not Funcoes.ValidaCNPJ_CPF(e.FormattedValue.ToString.Trim) Then
                    sender.Rows(e.RowIndex).ErrorText = "CNPJ do Interventor Inválido"
                    e.Cancel = True
                    GoTo FimValidacao
                End If

                sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
                sender.Rows(e.RowIndex).Cells("Editado").Value = "S"
            End If
        End If

        If colName = "VAL_ABERT" Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then 'campo obrigatorio'
                sender.Rows(e.RowIndex).ErrorText = "Valor Inicial do Contador é obrigatório"
                e.Cancel = True
                GoTo FimValidacao
            End If

            ' The comma becomes a dot for Val, and the result is formatted "#.000". "1234,5"
            ' becomes 1234.5 and then "1234,500" in a comma culture, while zero becomes ",000"
            ' because # drops the leading zero.
            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#.000")
            sender.Rows(e.RowIndex).Cells("Editado").Value = "S"
        End If

        If colName = "VAL_FECHA" Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then 'campo obrigatorio'
                sender.Rows(e.RowIndex).ErrorText = "Valor Final do Contador é obrigatório"
                e.Cancel = True
                GoTo FimValidacao
            End If

            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#.000")
            sender.Rows(e.RowIndex).Cells("Editado").Value = "S"

            ' In nozzle mode the closing value is copied into the next row's opening. The last row
            ' has no next row. The next row's sales is not recomputed until that row is validated
            ' or the recalculation button is used.
            If ModoDeEntrada = "B" Then 'BICO: atribui valor fechamento do bico anterior para o init_val do bico posterior
                If e.RowIndex + 1 <= DataGridView1.Rows.Count - 1 Then
                    sender.Rows(e.RowIndex + 1).Cells("VAL_ABERT").Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#.000")
                End If
            End If
        End If

        If colName = "VOL_AFERI" Then
            ' Calibration may be left empty, which is stored as a formatted zero. Only negative
            ' values are rejected.
            If Not e.FormattedValue.ToString.Length = 0 Then
                If Val(e.FormattedValue.ToString.Replace(",", ".")) < 0 Then
                    sender.Rows(e.RowIndex).ErrorText = "Aferição Inválida!"
                    e.Cancel = True
                    GoTo FimValidacao
                End If
            End If

            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#.000")
        End If

        If colName = "OBSERVACAO" Then
            ' Notes are stored trimmed and in upper case.
            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim.ToUpper
            sender.Rows(e.RowIndex).Cells("Editado").Value = "S"
        End If

' A rejection shows its message once and clears ErrorText at once. An accepted edit calls
' RefreshEdit so the editor shows the normalized text written above.
FimValidacao:
        If sender.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
            If e.Cancel Then
                MsgBox(sender.Rows(e.RowIndex).ErrorText, MsgBoxStyle.Information, "MENSAGEM")
                sender.Rows(e.RowIndex).ErrorText = String.Empty
            End If
        Else
            sender.RefreshEdit()
        End If

        ' Reads the stored cells: the value just written for an accepted edit, the old value after
        ' a cancel. Opening 1000,000, closing 1250,500 and calibration 20 give 230,500. A DBNull
        ' cell reads as "" and so as 0.
        sender.Rows(e.RowIndex).Cells("VOL_VENDAS").Value = _
            Format((Val(sender.Rows(e.RowIndex).Cells("VAL_FECHA").Value.ToString.Replace(",", ".")) - Val(sender.Rows(e.RowIndex).Cells("VAL_ABERT").Value.ToString.Replace(",", "."))) - Val(sender.Rows(e.RowIndex).Cells("VOL_AFERI").Value.ToString.Replace(",", ".")), "#.000")

    End Sub

    ''' <summary>
    ''' Clears the grid and the action buttons on each change. The mode is the first letter of the
    ''' item text, so the wording of the items added in Form_Load must keep starting with D, B and
    ''' I.
    ''' </summary>
    Private Sub cmbModo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbModoDeEntrada.SelectedIndexChanged
        DataGridView1.Columns.Clear()
        btnGerarDesdobra.Enabled = False
        btnExclurDesdobra.Enabled = False
        btnGerarTemplate.Enabled = False
        btnImportarTemplate.Enabled = False
        btnExcluirMovimento.Enabled = False
        ModoDeEntrada = Mid(cmbModoDeEntrada.Text, 1, 1)
        txtBico.Text = ""
        txtAte.Enabled = False
        btnExcluirMovimento.Text = "Excluir Movimento do Dia Selecionado"

        ' Day mode enables the template, import and delete buttons. Saving becomes possible after
        ' a refresh.
        If ModoDeEntrada = "D" Then
            txtBico.Enabled = False

            txtDe.CustomFormat = "dd/MM/yyyy"
            DataGridView1.Height = 490
            Me.Height = 550

            btnGerarTemplate.Enabled = True
            btnImportarTemplate.Enabled = True
            btnExcluirMovimento.Enabled = True
        ElseIf ModoDeEntrada = "B" Then
            ' The "01/MM/yyyy" string is turned into a Date by the current culture, so it depends
            ' on a day-first culture. The result is clamped to MinDate, and assigning it raises
            ' txtDe_ValueChanged.
            Dim d As Date = "01/" & Format(txtDe.Value.Month, "00") & "/" & Format(txtDe.Value.Year, "0000")
            If d < txtDe.MinDate Then d = txtDe.MinDate
            txtDe.Value = d
            txtDe.CustomFormat = "MM/yyyy"
            txtBico.Enabled = True
            DataGridView1.Height = 490
            Me.Height = 550
        ElseIf ModoDeEntrada = "I" Then
            txtAte.Enabled = True
            btnExcluirMovimento.Enabled = True
            btnSalvar.Enabled = False
            btnExcluirMovimento.Text = "Excluir Movimento do Intervalo de Dias"
        End If

    End Sub

    Private Sub txtBico_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBico.TextChanged
        ' Any change of nozzle empties the grid, so rows loaded for another nozzle cannot be saved
        ' under the new one.
        DataGridView1.Columns.Clear()
        btnGerarDesdobra.Enabled = False
        btnExclurDesdobra.Enabled = False
    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        btnGerarDesdobra.Enabled = False
        btnExclurDesdobra.Enabled = False

        If DataGridView1.Rows.Count > 0 Then
            ' A desdobra value that reads as zero or empty enables creating a split, and any other
            ' value enables deleting it.
            If Val(DataGridView1.Rows(e.RowIndex).Cells("desdobra").Value.ToString.Trim) = 0 Then
                btnGerarDesdobra.Enabled = True
            Else
                btnExclurDesdobra.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both split buttons. The sender's name picks action "G" (create) or "E" (delete), and
    ''' the keys come from the current row.
    ''' </summary>
    Private Sub btnGerarDesdobra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGerarDesdobra.Click, btnExclurDesdobra.Click
        If DataGridView1.Rows.Count = 0 Then
            Return
        End If


        ' The row date is normalized to "dd/MM/yyyy" before it is sent.
        Dim VDataFech As String = Format(CDate(DataGridView1.CurrentRow.Cells("DT_FECH").Value.ToString.Trim), "dd/MM/yyyy")
        Dim VItem As String = DataGridView1.CurrentRow.Cells("COD_ITEM").Value.ToString.Trim
        Dim VTanque As String = DataGridView1.CurrentRow.Cells("NUM_TANQUE").Value.ToString.Trim
        Dim VBico As String = DataGridView1.CurrentRow.Cells("NUM_BICO").Value.ToString.Trim
        Dim VValFech As String = DataGridView1.CurrentRow.Cells("VAL_FECHA").Value.ToString.Trim

        Dim msg As String = ""
        Dim acao As String
        If sender.name = "btnGerarDesdobra" Then
            If DataGridView1.CurrentRow.Cells("VitimaDesdobra").Value.ToString.Trim = "S" Then
                MsgBox("Bico Ja Possui Desdobramento!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            ' MyVal reads the closing counter. A zero or empty value blocks creating a split.
            If Funcoes.MyVal(VValFech) = 0 Then
                MsgBox("Não é Possivel Gerar um Desdobramento sem Salvar um valor! [Encerrante Fechamento]", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            acao = "G"
            msg = "Deseja Gravar Desdobramento para o Encerrante abaixo e Iniciar um Novo ?" & vbNewLine
        Else
            acao = "E"
            msg = "Deseja Excluir o Desdobramento Abaixo?" & vbNewLine
        End If
        msg = msg & vbNewLine & " -> Bico: " & VBico
        msg = msg & vbNewLine & " -> Data: " & VDataFech
        msg = msg & vbNewLine & vbNewLine & "Confirma ?"

        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then Return
        Dim LMC As New MideFen.LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, Format(txtDe.Value.Year, "0000"), Format(txtDe.Value.Month, "00"))

        ' On success the grid is reloaded through btnRefresh_Click, which ignores its sender.
        If Not LMC.DesdobrarRegistroR1320(VDataFech, VItem, VTanque, VBico, acao) Then
            MsgBox("Dados Não Foram Salvos!", MsgBoxStyle.Information, "MENSAGEM")
        Else
            btnRefresh_Click(sender, e)
        End If
    End Sub

    Private Sub btnGerarTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGerarTemplate.Click
        ' sfd is the form's save dialog. Picking Cancel or answering No returns before the wait
        ' cursor is set.
        sfd.FileName = ""
        sfd.DefaultExt = "XLS"
        sfd.Filter = "Planilha Excell|*.XLS*"
        If sfd.ShowDialog() = DialogResult.Cancel Then Return
        If MsgBox("Gerar Template em " & sfd.FileName.Trim & vbNewLine & vbNewLine & "Confirma ?", _
          MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "MENSAGEM") = MsgBoxResult.No Then Return

        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the template is built from the current grid.
        Application.DoEvents()

        Dim LMC As New MideFen.LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, Format(txtDe.Value.Year, "0000"), Format(txtDe.Value.Month, "00"))
        LMC.MontarTemplate(DataGridView1, sfd.FileName.Trim, "Encerrantes")

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Loads sheet "Plan1$" through OleDb into the grid, checks every row, then saves through
    ''' btnSalvar_Click as type "XLS". The Finally block empties the grid whether the rows were
    ''' saved, rejected or failed to load.
    ''' </summary>
    Private Sub btnImportarTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportarTemplate.Click
        ofd.FileName = ""
        If ofd.ShowDialog() = DialogResult.Cancel Then Return

        Dim msg As String = "Deseja Importar para a Grid os Dados da Panilha como especificado:" & vbNewLine
        msg = msg & vbNewLine & "Origem: " & ofd.FileName.Trim
        msg = msg & vbNewLine & "Dados na Aba: [Plan1$]"
        msg = msg & vbNewLine & "Excell Versão: 2007"
        msg = msg & vbNewLine & vbNewLine & "ATENÇÃO 1:"
        msg = msg & vbNewLine & "Após esta etapa de importação, voce deverá trazer na grid cada tanque existente e salva-lo novamente para que os valores de estoque escritural de cada dia sejam recomputados com base nas suas informações importadas."
        msg = msg & vbNewLine & vbNewLine & "ATENÇÃO 2: TODO O MOVIMENTO DO MES ANTERIORMENTE SALVO, SERÁ APAGADO E SERÁ EFETIVADO O QUE SE ENCONTRA NESTA PLANILHA!"
        msg = msg & vbNewLine & vbNewLine & "Confirma a Importação e Salva no Banco de Dados ?"
        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then Return

        ' The grid is emptied before binding so no columns from a previous load remain.
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()

        Dim ProviderExcel = Funcoes.RetornaProviderExcel(ofd.FileName.Trim)
        Try
            ' SELECT * takes the column names from the sheet's header row. They must match the
            ' names that FormataDataGridView and the save call use.
            Dim da As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [Plan1$]", ProviderExcel)
            Dim dta As New DataTable
            da.Fill(dta)
            DataGridView1.DataSource = dta

            If DataGridView1.Columns.Count > 1 Then
                FormataDataGridView(ModoDeEntrada)
            End If

            btnSalvar.Enabled = True

            'verificar informações importadas (velocidade: 1s por linha)----------------
            Dim vTANQUE As String = ""
            Dim vBICO As String = ""
            ' These checks need no period, so empty year and month are passed.
            Dim LMC As New MideFen.LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, "", "")

            Dim vITEM As String = ""
            Dim vITENS_VALIDOS As String = ""
            Dim vDT_FECH As String = ""
            Dim inconsistenciasInformadas As String = ""

            For i = 0 To DataGridView1.Rows.Count - 1
                ' The first ten characters hold the date part of a date and time text. The date
                ' must parse and fall in the same year and month as txtDe.
                vDT_FECH = Mid(DataGridView1.Rows(i).Cells("DT_FECH").Value.ToString.Trim, 1, 10)
                If Not IsDate(vDT_FECH) Then
                    inconsistenciasInformadas = inconsistenciasInformadas & "DT_FECH: " & vDT_FECH & ";" & vbNewLine
                Else
                    If Format(txtDe.Value, "yyyyMM") <> Format(CDate(vDT_FECH), "yyyyMM") Then
                        inconsistenciasInformadas = inconsistenciasInformadas & "DT_FECH: " & vDT_FECH & ";" & vbNewLine
                    End If
                End If

                ' Tanks are looked up only when the value differs from the previous row's, so a
                ' sheet sorted by tank needs one lookup per run of equal values. The nozzle check
                ' below works the same way.
                If DataGridView1.Rows(i).Cells("NUM_TANQUE").Value.ToString.Trim <> vTANQUE Then
                    vTANQUE = DataGridView1.Rows(i).Cells("NUM_TANQUE").Value.ToString.Trim
                    If Not LMC.Verifica_Tanque(vTANQUE) Then
                        inconsistenciasInformadas = inconsistenciasInformadas & "NUM_TANQUE: " & vTANQUE & ";" & vbNewLine
                    End If
                End If

                If DataGridView1.Rows(i).Cells("NUM_BICO").Value.ToString.Trim <> vBICO Then
                    vBICO = DataGridView1.Rows(i).Cells("NUM_BICO").Value.ToString.Trim
                    If Not LMC.Verifica_Bico(vBICO) Then
                        inconsistenciasInformadas = inconsistenciasInformadas & "NUM_BICO: " & vBICO & ";" & vbNewLine
                    End If
                End If

                'verifica se o item existe no cad
                If (PRD = "S" Or TSPED = "S") And ConnectionStringSPED.Trim.Length <> 0 Then
                    vITEM = DataGridView1.Rows(i).Cells("COD_ITEM").Value.ToString.Trim

                    'para performace: na string vITENS_VALIDOS eh colocada os intens ja validados. aqui verificamos se existe no cad e colocamos na string
                    If ("," & vITENS_VALIDOS.Trim).IndexOf("," & vITEM & ",") < 0 Then
                        Dim PRODUTO As New MideFen.Produtos(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDb, ConnectionStringSPED)
                        Dim UNIDADE_MEDIDA As String = ""
                        Dim DESCRICAO As String = ""
                        If PRODUTO.SelectItem(vITEM, True, UNIDADE_MEDIDA, DESCRICAO, False, "").Trim.Length = 0 Then
                            inconsistenciasInformadas = inconsistenciasInformadas & "COD_ITEM: " & vITEM & ";" & vbNewLine
                        Else
                            vITENS_VALIDOS = vITENS_VALIDOS & vITEM & ","
                        End If
                    End If
                End If
            Next

            ' Any problem stops the import before saving and disables saving, and lists every bad
            ' value so the sheet can be fixed.
            If inconsistenciasInformadas.Trim.Length <> 0 Then
                'vou apresentar as inconsistencias para que o usuario possa corrigir na planilha
                Dim msgTemp As String = "Inconsistências encontradas na Planilha. Motivos:" & vbNewLine
                msgTemp = msgTemp & vbNewLine & "  -> ITENS e/ou TANQUES e/ou Bicos Inexistentes no Cadastro"
                msgTemp = msgTemp & vbNewLine & "  -> Datas Inváldas ou Divergentes com a Competência Selecionada na Tela" & vbNewLine
                msgTemp = msgTemp & vbNewLine & inconsistenciasInformadas
                MsgBox(msgTemp, MsgBoxStyle.Critical, "MENSAGEM")

                btnSalvar.Enabled = False
                Return
            End If

            ' The save still runs its own row checks and confirmation. The sender's name marks the
            ' save as an import.
            btnSalvar_Click(btnImportarTemplate, e)
        Catch ex As Exception
            ' Catches a missing sheet or column, provider errors and failures inside the save.
            MsgBox("Erro Na Leitura do XLS: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.Columns.Clear()
        End Try
    End Sub

    Private Sub btnExcluirMovimento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcluirMovimento.Click

        ' Deleting needs a loaded grid, even though only the dates are sent.
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("Nenhum Movimento Relacionado na GRID", MsgBoxStyle.Information, "MENSAGEM")
            Return
        End If

        If MsgBox("Deseja Excluir o Movimento Do Dia Selecionado?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then Return

        Dim LMC As New MideFen.LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, Format(txtDe.Value.Year, "0000"), Format(txtDe.Value.Month, "00"))
        ' Sends the start and end pickers as full date and time strings. In day mode txtAte equals
        ' txtDe because of txtDe_ValueChanged.
        If Not LMC.ExcluirRegistroR1320(txtDe.Value.ToString, txtAte.Value.ToString) Then
            MsgBox("Dados Não Foram Salvos!", MsgBoxStyle.Information, "MENSAGEM")
        Else
            ' After a deletion the grid is emptied so the deleted rows cannot be saved again.
            DataGridView1.Columns.Clear()
        End If

    End Sub

    Private Sub btnRecalcularColunaVenda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRecalcularColunaVenda.Click
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("Não Existem Linhas na Grid Para o Recálculo da Coluna Venda da GRID!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Return
        End If

        ' Applies the same closing minus opening minus calibration rule to every row, hidden rows
        ' included, for example after nozzle mode carried closings forward.
        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("VOL_VENDAS").Value = _
                Format(Val(DataGridView1.Rows(i).Cells("VAL_FECHA").Value.ToString.Replace(",", ".")) - Val(DataGridView1.Rows(i).Cells("VAL_ABERT").Value.ToString.Replace(",", ".")) - Val(DataGridView1.Rows(i).Cells("VOL_AFERI").Value.ToString.Replace(",", ".")), "#.000")
        Next i

        MsgBox("Coluna Volume Vendas Calculado", MsgBoxStyle.Information, "MENSAGEM")
    End Sub

    Private Sub btnImprimirConteudoGrade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImprimirConteudoGrade.Click
        If MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." & vbNewLine & vbNewLine & "Exportar?", _
       MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then Return

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Exports the grid as it stands, including unsaved edits.
        Funcoes.ExportToExcel(DataGridView1, "", False, False)

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub txtDe_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDe.ValueChanged
        ' Any date change empties the grid, so rows loaded for another period cannot be saved
        ' under the new date.
        DataGridView1.Columns.Clear()
        btnGerarDesdobra.Enabled = False
        btnExclurDesdobra.Enabled = False

        ' The end date follows the start. In interval mode the user must change txtAte after
        ' setting txtDe.
        txtAte.Value = txtDe.Value
    End Sub

#End Region

End Class

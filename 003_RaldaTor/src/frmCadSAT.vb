''' <summary>
''' A Windows form for viewing and editing the SAT devices registered to one entry cashier,
''' identified by Identificacao. The caller sets Identificacao and RazaoSocial before the form
''' loads. CarregaGrid rebuilds the grid columns and fills them through MideFen.CaixaEntrada.
''' CellValidating checks and upper-cases each edited cell. btnSalvar_Click counts the usable rows,
''' asks for confirmation and sends the whole grid to AtualizaEquipamentosSAT, then reloads it. Rows
''' can be removed only with the toolbar button, and removal changes only the grid.
''' </summary>
Public Class frmCadSAT
    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes
    ''' <summary>
    ''' Set by the caller before the form is shown, because Load reads it for the label and
    ''' CarregaGrid and btnSalvar_Click pass it to CaixaEntrada as the key of the devices to load
    ''' and save.
    ''' </summary>
    Public Identificacao As String = ""
    Public RazaoSocial As String = ""

    Private Sub frmCadSAT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblIdentificacao.Text = "Cx. Entrada: " & Identificacao & "-" & RazaoSocial
        CarregaGrid()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on load, after a successful save and through btnCancel_Click. Clearing the columns
    ''' first keeps repeated calls from stacking duplicate columns.
    ''' </summary>
    Private Sub CarregaGrid()
        Me.Width = 655
        ToolStrip1.Enabled = True
        DataGridView1.Enabled = True
        DataGridView1.Columns.Clear()

        ' DataPropertyName ties each column to the data field of the same name, so a bound source
        ' fills these columns.
        DataGridView1.Columns.Add("NSerieSat", "Nro. SAT")
        DataGridView1.Columns("NSerieSat").DataPropertyName = "NSerieSat"
        DataGridView1.Columns.Add("DigitoSAT", "Digito")
        DataGridView1.Columns("DigitoSAT").DataPropertyName = "DigitoSAT"
        DataGridView1.Columns.Add("CodigoLocal", "Identif. Local (PDV)")
        DataGridView1.Columns("CodigoLocal").DataPropertyName = "CodigoLocal"

        '------------------------------------------------------------------------------------------
        'Desativada
        '------------------------------------------------------------------------------------------
        Dim chCola = New DataGridViewCheckBoxColumn()
        ' The checkbox column is named and bound as Ativo even though its header reads Desativada;
        ' the rest of the form finds it by the name Ativo.
        chCola.Name = "Ativo"
        chCola.HeaderText = "Desativada"
        DataGridView1.Columns.Add(chCola)
        DataGridView1.Columns("Ativo").DataPropertyName = "Ativo"

        'Carrega a Grid
        Dim cx As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        cx.Identificacao = Identificacao
        ' Fills DataGridView1 with the devices for Identificacao. The width, alignment and sort
        ' settings below come after this call.
        cx.PopulaGridEquipamentosSAT(DataGridView1)

        DataGridView1.Columns("NSerieSAT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("NSerieSAT").Width = 150
        DataGridView1.Columns("NSerieSAT").DefaultCellStyle.Format = ""
        DataGridView1.Columns("NSerieSAT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns("NSerieSAT").ReadOnly = False


        DataGridView1.Columns("DigitoSAT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("DigitoSAT").Width = 80
        DataGridView1.Columns("DigitoSAT").DefaultCellStyle.Format = ""
        DataGridView1.Columns("DigitoSAT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns("DigitoSAT").ReadOnly = False
        DataGridView1.Columns("DigitoSAT").SortMode = DataGridViewColumnSortMode.NotSortable

        DataGridView1.Columns("CodigoLocal").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("CodigoLocal").Width = 105
        DataGridView1.Columns("CodigoLocal").DefaultCellStyle.Format = ""
        DataGridView1.Columns("CodigoLocal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns("CodigoLocal").ReadOnly = False
        DataGridView1.Columns("CodigoLocal").SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns("CodigoLocal").SortMode = DataGridViewColumnSortMode.NotSortable

        DataGridView1.Columns("Ativo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Ativo").Width = 65
        DataGridView1.Columns("Ativo").DefaultCellStyle.Format = ""
        DataGridView1.Columns("Ativo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Ativo").ReadOnly = False
        ' A column-level NullValue overrides the grid-wide "<digite>" set below, so a null Ativo
        ' shows as an unchecked box instead of placeholder text.
        DataGridView1.Columns("Ativo").DefaultCellStyle.NullValue = False
        DataGridView1.Columns("Ativo").SortMode = DataGridViewColumnSortMode.NotSortable

        ' Empty text cells show "<digite>". CellValidating compares input against this string so
        ' the placeholder never counts as a typed value.
        DataGridView1.DefaultCellStyle.NullValue = "<digite>"
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        ' The grid keeps a blank new row at the bottom for input. Users cannot delete rows with
        ' the keyboard, so ToolStripButton1_Click is the only way to remove one.
        DataGridView1.AllowUserToAddRows = True
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = False
        DataGridView1.AllowUserToResizeRows = True

        Dim defaultCellStyle1 As New DataGridViewCellStyle()
        defaultCellStyle1.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.AlternatingRowsDefaultCellStyle = defaultCellStyle1
        DataGridView1.MultiSelect = False
        DataGridView1.ReadOnly = False
        DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
        DataGridView1.RowHeadersVisible = False

    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        Dim Qtd As Integer
        Dim cx As MideFen.CaixaEntrada

        ' A cell still in edit mode has not committed its value, so saving now would miss what was
        ' typed.
        If DataGridView1.IsCurrentCellInEditMode Then
            MsgBox("Ainda está em Modo de Edição a Informação: " & DataGridView1.CurrentCell.Value, MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        Qtd = 0
        ' A row counts only when NSerieSAT is not DBNull, CodigoLocal is neither Nothing nor
        ' DBNull, and Ativo is not Nothing. The blank new row normally has Nothing values and is
        ' not counted. The count only decides whether to continue, because the full grid is passed
        ' on below.
        For lin As Integer = 0 To DataGridView1.Rows.Count - 1
            If Not IsDBNull(DataGridView1.Rows(lin).Cells("NserieSAT").Value) And Not DataGridView1.Rows(lin).Cells("CodigoLocal").Value Is Nothing Then
                If Not IsDBNull(DataGridView1.Rows(lin).Cells("CodigoLocal").Value) And Not DataGridView1.Rows(lin).Cells("Ativo").Value Is Nothing Then
                    Qtd += 1
                End If
            End If
        Next

        If Qtd = 0 Then
            MsgBox("Não Há Equipamento(s) Informado(s) Para Salvar!", vbInformation, "MENSAGEM")
            Exit Sub
        End If


        If MsgBox("Deseja Salvar os Registros?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If


        'Gravar Dados Digidados no Banco de Dados
        cx = New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        cx.Identificacao = Identificacao
        ' The trimmed lblInterventor text goes along with the grid. A False return stops the
        ' method before the grid is reloaded, so the user's edits stay on screen.
        If Not cx.AtualizaEquipamentosSAT(DataGridView1, lblInterventor.Text.Trim) Then
            MsgBox("Atualização Não Efetuada!", vbInformation, "MENSAGEM")
            Exit Sub
        End If

        MsgBox("Atualização Feita Com Sucesso!", vbInformation, "MENSAGEM")
        ' Reloads from the database so the grid shows what was actually stored.
        CarregaGrid()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim row As DataGridViewRow

        row = DataGridView1.CurrentRow

        ' The uncommitted new row cannot be removed from a DataGridView, so the method returns
        ' without asking.
        If row.IsNewRow Then Exit Sub

        ' vbDefaultButton2 makes No the default answer, so pressing Enter keeps the row.
        If MsgBox("Excluir Linha?", vbYesNo + vbQuestion + vbDefaultButton2, "MENSAGEM") = vbNo Then
            Exit Sub
        End If

        DataGridView1.Rows.Remove(row)
    End Sub

    ''' <summary>
    ''' Re-runs the load logic, which resets the label and rebuilds the grid from the database,
    ''' discarding unsaved edits.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmCadSAT_Load(sender, e)
    End Sub

    ''' <summary>
    ''' Handling DataError stops the grid from showing its own default error dialog when a cell
    ''' value cannot be converted.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Validation runs only for cells that were actually edited, not when focus merely passes
    ''' through a cell. When a check fails, it sets the row's ErrorText, cancels the edit so the
    ''' cursor stays in the cell, and jumps to Verifica. For example, typing 10 characters into
    ''' NSerieSat, or leaving it empty or as "&lt;digite&gt;", is rejected.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating

        If DataGridView1.IsCurrentCellInEditMode() = False Then
            Exit Sub
        End If

        If DataGridView1.Columns(e.ColumnIndex).Name = "NSerieSat" Then
            If (String.IsNullOrEmpty(e.FormattedValue.ToString()) OrElse e.FormattedValue.ToString() = DataGridView1.DefaultCellStyle.NullValue.ToString()) Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Nro do SAT Inválido"
                e.Cancel = True
                GoTo Verifica
            End If

            If (e.FormattedValue.ToString().Length > 9) Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Nro do SAT Deve Ter No Máximo 9 Caracteres"
                e.Cancel = True
                GoTo Verifica
            End If

            ' The accepted value is written into the cell in upper case, so "ab12" is stored as
            ' "AB12". RefreshEdit at Verifica then shows the upper-cased text in the editor.
            DataGridView1.Rows(e.RowIndex).Cells("NSerieSat").Value = e.FormattedValue.ToString.ToUpper

        End If

        ' CodigoLocal may be left empty, but it is limited to 10 characters. The placeholder text
        ' is not written into the cell, so the cell stays null.
        If DataGridView1.Columns(e.ColumnIndex).Name = "CodigoLocal" Then
            If (e.FormattedValue.ToString().Length > 10) Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Identif. Local (PDV) Deve Ter No Máximo 10 Caracteres"
                e.Cancel = True
                GoTo Verifica
            End If
            If e.FormattedValue.ToString() <> DataGridView1.DefaultCellStyle.NullValue.ToString() Then DataGridView1.Rows(e.RowIndex).Cells("CodigoLocal").Value = e.FormattedValue.ToString.ToUpper
        End If

        If DataGridView1.Columns(e.ColumnIndex).Name = "DigitoSAT" Then
            DataGridView1.Rows(e.RowIndex).Cells("DigitoSAT").Value = e.FormattedValue.ToString.ToUpper
        End If

        If DataGridView1.Columns(e.ColumnIndex).Name = "Ativo" Then
            ' The checkbox value is copied as-is, with no checks.
            DataGridView1.Rows(e.RowIndex).Cells("Ativo").Value = e.FormattedValue
        End If

Verifica:
        ' On a cancelled edit, the message is shown once and then ErrorText is cleared, so the row
        ' does not keep an error icon while the user corrects the value.
        If DataGridView1.Rows(e.RowIndex).ErrorText.Trim().Length > 0 Then
            ' Cancel the change if an error was detected
            If e.Cancel Then
                MsgBox(DataGridView1.Rows(e.RowIndex).ErrorText, vbInformation, "MENSAGEM")
                DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
            End If

        Else
            DataGridView1.RefreshEdit()
        End If


    End Sub

    ' When the cell has completed edit mode, clear the ErrorText property
    ' of the specified cell's parent row.
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

End Class

' Lists and edits the NFC equipment registered for one identification and saves the changes. Load
' shows the identification in a label and calls CarregaGrid, which rebuilds the grid columns and
' has a CaixaEntrada object fill them. CellValidating enforces length limits and upper-casing
' while the user types. The save button counts the usable rows, asks for confirmation, hands the
' whole grid to AtualizaEquipamentosNFC and reloads on success. Identificacao and RazaoSocial must
' be set before the form is shown, because Load, CarregaGrid and the save handler read them.
Imports System.Data.OleDb

Public Class frmCadNFC

    Private Funcoes As New MideFen.TORROREXMonitorFuncoes()


    ''' <summary>
    ''' Set by the caller before showing the form; it scopes every CaixaEntrada this form creates.
    ''' </summary>
    Public Identificacao As String = ""
    Public RazaoSocial As String = ""

    Private Sub frmCadSAT_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' With Identificacao "12" and RazaoSocial "ABC" the label reads "Cx. Entrada: 12-ABC".
        lblIdentificacao.Text = "Cx. Entrada: " & Identificacao & "-" & RazaoSocial

        CarregaGrid()

    End Sub

    Private Sub btnSair_Click(sender As System.Object, e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The columns are cleared and re-added on every call, so reloading after a save does not
    ''' duplicate them. Each DataPropertyName names the source field that column shows when the grid
    ''' is bound.
    ''' </summary>
    Private Sub CarregaGrid()

        Me.Width = 655

        ToolStrip1.Enabled = True
        DataGridView1.Enabled = True

        DataGridView1.Columns.Clear()

        DataGridView1.Columns.Add("Serie", "Nro. Serie")
        DataGridView1.Columns("Serie").DataPropertyName = "Serie"

        DataGridView1.Columns.Add("Digito", "Digito")
        DataGridView1.Columns("Digito").DataPropertyName = "Digito"

        DataGridView1.Columns.Add("CodigoLocal", "Identif. Local (PDV)")
        DataGridView1.Columns("CodigoLocal").DataPropertyName = "CodigoLocal"

        ' The checkbox column is named Ativo, and that name is what the save and validation code
        ' look up, although its header reads "Desativada".
        Dim NewChk As New System.Windows.Forms.DataGridViewCheckBoxColumn
        With NewChk
            .Name = "Ativo"
            .HeaderText = "Desativada"
        End With
        DataGridView1.Columns.Add(NewChk)
        DataGridView1.Columns("Ativo").DataPropertyName = "Ativo"


        ' A new CaixaEntrada is built for each load. Identificacao must be assigned before
        ' PopulaGridEquipamentosNFC runs.
        Dim cxEntrada As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)

        cxEntrada.Identificacao = Identificacao
        cxEntrada.PopulaGridEquipamentosNFC(DataGridView1)

        'Formatação da Coluna Serie

        DataGridView1.Columns("Serie").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Serie").Width = 150
        DataGridView1.Columns("Serie").DefaultCellStyle.Format = ""
        DataGridView1.Columns("Serie").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns("Serie").ReadOnly = False

        'Formatação da Coluna Digito

        DataGridView1.Columns("Digito").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Digito").Width = 80
        DataGridView1.Columns("Digito").DefaultCellStyle.Format = ""
        DataGridView1.Columns("Digito").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns("Digito").ReadOnly = False
        DataGridView1.Columns("Digito").SortMode = DataGridViewColumnSortMode.NotSortable


        'Formatação da Coluna CodigoLocal

        DataGridView1.Columns("CodigoLocal").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("CodigoLocal").Width = 105
        DataGridView1.Columns("CodigoLocal").DefaultCellStyle.Format = ""
        DataGridView1.Columns("CodigoLocal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns("CodigoLocal").ReadOnly = False
        DataGridView1.Columns("CodigoLocal").SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns("CodigoLocal").SortMode = DataGridViewColumnSortMode.NotSortable

        'Formatação da Coluna Ativo

        DataGridView1.Columns("Ativo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Ativo").Width = 65
        DataGridView1.Columns("Ativo").DefaultCellStyle.Format = ""
        DataGridView1.Columns("Ativo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Ativo").ReadOnly = False
        ' An empty checkbox cell is displayed as unchecked instead of showing the grid-wide
        ' placeholder.
        DataGridView1.Columns("Ativo").DefaultCellStyle.NullValue = False
        DataGridView1.Columns("Ativo").SortMode = DataGridViewColumnSortMode.NotSortable


        ' The "<digite>" placeholder appears in empty text cells. CellValidating compares against
        ' this same text, so the placeholder is never accepted as a Serie value nor copied into
        ' CodigoLocal.
        DataGridView1.DefaultCellStyle.NullValue = "<digite>"

        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' Users can add rows through the trailing new row. Removing rows is possible only through
        ' ToolStripButton1, with confirmation.
        DataGridView1.AllowUserToAddRows = True
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = False
        DataGridView1.AllowUserToResizeRows = True

        Dim style As New DataGridViewCellStyle
        style.BackColor = Color.FromArgb(216, 228, 248)

        DataGridView1.AlternatingRowsDefaultCellStyle = style

        DataGridView1.MultiSelect = False
        DataGridView1.ReadOnly = False
        DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
        DataGridView1.RowHeadersVisible = False


    End Sub


    Private Sub btnSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btnSalvar.Click

        ' A cell still in edit mode has not committed its value to the grid yet, so saving is
        ' refused until the edit ends.
        If DataGridView1.IsCurrentCellInEditMode Then
            MsgBox("Ainda está em Modo de Edição a Informação: " & DataGridView1.CurrentCell.Value, MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If


        Dim conta As Integer = 0

        For i As Integer = 0 To DataGridView1.Rows.Count - 1 Step +1

            ' A row counts only when Serie is not DBNull, CodigoLocal is neither Nothing nor
            ' DBNull, and Ativo is not Nothing. The trailing new row has Nothing in CodigoLocal,
            ' so it is never counted.
            If Not IsDBNull(DataGridView1.Rows(i).Cells("Serie").Value) And DataGridView1.Rows(i).Cells("CodigoLocal").Value IsNot Nothing Then

                If Not IsDBNull(DataGridView1.Rows(i).Cells("CodigoLocal").Value) And DataGridView1.Rows(i).Cells("Ativo").Value IsNot Nothing Then
                    conta += 1
                End If

            End If

        Next

        If conta = 0 Then
            MsgBox("Não Há Equipamento(s) Informado(s) Para Salvar!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub

        End If

        ' Answering No leaves the grid and its edits untouched.
        If MsgBox("Deseja Salvar os Registros?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = vbNo Then Exit Sub

        Dim cxEntrada As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        cxEntrada.Identificacao = Identificacao

        Dim retorno As Boolean

        ' The whole grid and the trimmed lblInterventor text go to CaixaEntrada; a False result
        ' means nothing was reported as updated.
        retorno = cxEntrada.AtualizaEquipamentosNFC(DataGridView1, lblInterventor.Text.Trim)


        If Not retorno Then
            MsgBox("Atualização Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        Else
            MsgBox("Atualização Feita Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
            ' Reloading after a successful save replaces the edited grid with what CaixaEntrada
            ' returns.
            CarregaGrid()
        End If

    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click

        Dim row As DataGridViewRow = DataGridView1.CurrentRow

        ' The placeholder new row cannot be removed, so it is skipped before asking.
        If row.IsNewRow Then Return

        If MsgBox("Excluir Linha?", vbYesNo + vbQuestion + vbDefaultButton2, "MENSAGEM") = vbYes Then
            DataGridView1.Rows.Remove(row)
        End If

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs)
        ' Rerunning Load resets the label and rebuilds the grid from CaixaEntrada, which discards
        ' unsaved edits.
        Call frmCadSAT_Load(sender, e)
    End Sub

    ''' <summary>
    ''' Handling DataError keeps the grid from showing its default error dialog for bad cell values;
    ''' nothing further is done here.
    ''' </summary>
    Private Sub DataGridView1_DataError(sender As System.Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating

        ' Only cells actually being edited are checked, so merely moving across cells triggers no
        ' validation.
        If Not DataGridView1.IsCurrentCellInEditMode Then Exit Sub

        If DataGridView1.Columns(e.ColumnIndex).Name = "Serie" Then
            ' An empty value or the "<digite>" placeholder is rejected. e.Cancel keeps the focus
            ' in the cell.
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) OrElse e.FormattedValue.ToString() = DataGridView1.DefaultCellStyle.NullValue.ToString() Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Nro do SAT Inválido"
                e.Cancel = True
            ElseIf e.FormattedValue.ToString().Length > 9 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Nro do SAT Deve Ter No Máximo 9 Caracteres"
                e.Cancel = True
            Else
                DataGridView1.Rows(e.RowIndex).Cells("Serie").Value = e.FormattedValue.ToString.ToUpper
            End If
        End If


        If DataGridView1.Columns(e.ColumnIndex).Name = "CodigoLocal" Then
            ' An 11-character value is rejected. The placeholder is not written back, so an
            ' untouched cell keeps its null value.
            If e.FormattedValue.ToString.Length > 10 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Identif. Local (PDV) Deve Ter No Máximo 10 Caracteres"
                e.Cancel = True
            ElseIf e.FormattedValue.ToString() <> DataGridView1.DefaultCellStyle.NullValue.ToString() Then
                DataGridView1.Rows(e.RowIndex).Cells("CodigoLocal").Value = e.FormattedValue.ToString.ToUpper
            End If
        End If

        If DataGridView1.Columns(e.ColumnIndex).Name = "Digito" Then
            DataGridView1.Rows(e.RowIndex).Cells("Digito").Value = e.FormattedValue.ToString.ToUpper
        End If


        If DataGridView1.Columns(e.ColumnIndex).Name = "Ativo" Then
            ' The checkbox value is written to the cell directly, without any check.
            DataGridView1.Rows(e.RowIndex).Cells("Ativo").Value = e.FormattedValue
        End If

        ' When a check failed, the message is shown once and ErrorText is cleared so the row's
        ' error mark does not linger. Otherwise RefreshEdit pushes the upper-cased value back into
        ' the editor so the user sees it.
        If DataGridView1.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then

            If e.Cancel Then
                MsgBox(DataGridView1.Rows(e.RowIndex).ErrorText, MsgBoxStyle.Information, "MENSAGEM")
                DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
            End If
        Else
            DataGridView1.RefreshEdit()
        End If


    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        ' Clearing ErrorText once editing ends covers any error text left by validation.
        DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty

    End Sub

End Class

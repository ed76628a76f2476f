''' <summary>
''' A Windows Forms screen that maintains pairs of a CFOP code and a CST value through the CFOPCST
''' class. Each handler builds a new CFOPCST from the public connection-string and CaixaEntrada
''' fields, so the caller must set those fields and IndAtiv before the form loads. Load fills the
''' CFOP combo. Salvar validates with Consistencia, checks the pair with SelectRegistro and inserts
''' it with origin "C". Excluir deletes only rows whose Origem cell is not blank, then reloads the
''' grid through the refresh handler. Selecting a grid row copies its CFOP and CST back into the
''' inputs.
''' </summary>
Public Class RFDCFOPCST
    Dim Funcoes As New TORROREXMonitorFuncoes
    Public CaixaEntrada As String = ""
    Public NomeDatabaseSPED As String = ""
    Dim objTran As System.Data.OleDb.OleDbTransaction
    Public MySettingsConnectionStringSPED As String = ""
    Public MySettingsIDCentralizador As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public MySettingsPermSincronizacao As String = ""
    ''' <summary>
    ''' IndAtiv has no default value. It is passed to SelectRegistro, stored on inserted records and
    ''' used as the grid filter, so the caller must set it.
    ''' </summary>
    Public IndAtiv As String

    Private Sub RFDCFOPCST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim objE112 As New CFOPCST(MySettingsConnectionStringSPED, CaixaEntrada)
            objE112.PopulaComboCFO(cmbCFOP)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try

    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click

        limpaTela()

    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        If Not Consistencia() Then
            Exit Sub
        End If

        Try
            Dim objCFOPCST As New CFOPCST(MySettingsConnectionStringSPED, CaixaEntrada)
            ' The CFOP key is the text before the first hyphen in the combo entry, so "5102 -
            ' Venda" gives "5102". The insert goes ahead only when SelectRegistro returns True. A
            ' False result is reported as a CST that is already registered.
            If objCFOPCST.SelectRegistro(cmbCFOP.Text.Split("-")(0).Trim, txtCST.Text.Trim, IndAtiv) Then
                objCFOPCST.CFO = cmbCFOP.Text.Split("-")(0)
                objCFOPCST.CST = txtCST.Text.Trim
                objCFOPCST.IndAtiv = IndAtiv
                ' Origin "C" marks a record created on this screen. Excluir relies on this mark
                ' when it decides whether a row may be deleted.
                objCFOPCST.Origem = "C"
                If Not objCFOPCST.IncluirRegistro() Then
                    MsgBox("Houve um erro ao incluir o Registro", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                Else
                    MsgBox("Registro incluído com sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                End If
            Else
                MsgBox("CST já cadastrado !", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try

    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click

        Try

            If Not Consistencia() Then
                Exit Sub
            End If
            Dim objCFOPCST As New CFOPCST(MySettingsConnectionStringSPED, CaixaEntrada)

            ' If no grid row is selected, SelectedRows(0) throws, and the Catch shows the message.
            ' In VB a blank string equals Nothing, so a row with an empty Origem cell is refused
            ' here.
            If DataGridView1.SelectedRows(0).Cells("Origem").Value.ToString.Trim = Nothing Then
                MsgBox("Exclusão permitida apenas para os registros criados", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If


            ' The delete key comes from the combo and the text box, not from the selected row.
            ' RowEnter keeps those inputs in step with the row the user last entered.
            objCFOPCST.CFO = cmbCFOP.Text.Split("-")(0)
            objCFOPCST.CST = txtCST.Text.Trim
            If Not objCFOPCST.ExcluirRegistro() Then
                MsgBox("Não foi possível excluir o registro!", MsgBoxStyle.Information, "MENSAGEM")
            End If
            btnRefresh_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try


    End Sub

    Function Consistencia() As Boolean

        ' Starts as False and becomes True only after both checks pass. The function stops at the
        ' first failing field, so only one message is shown per call.
        Consistencia = False

        If cmbCFOP.SelectedIndex < 0 Then
            MsgBox("Informe o CFOP  !", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Function
        End If

        If txtCST.Text.Trim.Length = 0 Then
            MsgBox("Informe o CST  !", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Function
        End If

        Consistencia = True

    End Function

    Sub limpaTela()

        txtCST.Focus()
        txtCST.Text = ""
        ' Clearing the columns also removes every row, which leaves the grid empty until the next
        ' refresh.
        DataGridView1.Columns.Clear()

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        Try
            ' The old columns are removed first so that PopularGrid can rebuild the grid without
            ' leftovers from the previous load.
            DataGridView1.Columns.Clear()
            Dim objCFOPCST As New CFOPCST(MySettingsConnectionStringSPED, CaixaEntrada)
            ' The grid is filtered by the CFOP prefix from the combo and by IndAtiv.
            objCFOPCST.PopularGrid(DataGridView1, cmbCFOP.Text.Split("-")(0), IndAtiv)
            If DataGridView1.Rows.Count = 0 Then
                MsgBox("Nenhum registro encontrado")
            End If
            FormataGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try


    End Sub

    Private Sub FormataGrid()

        Dim i As Integer
        For i = 0 To DataGridView1.ColumnCount - 1
            If i = DataGridView1.ColumnCount - 1 Then
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
            ' Programmatic sort mode stops the built-in header sorting. Header clicks are instead
            ' handled by ColumnHeaderMouseClick, which picks the direction.
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.Programmatic
        Next i
        DataGridView1.ScrollBars = ScrollBars.Both
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = True
        DataGridView1.AllowUserToResizeRows = False
        Dim Alternate As New System.Windows.Forms.DataGridViewCellStyle
        Alternate.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.AlternatingRowsDefaultCellStyle = Alternate
        DataGridView1.MultiSelect = True
        DataGridView1.ReadOnly = True
        DataGridView1.RowHeadersVisible = False
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        If e.RowIndex < 0 Then Exit Sub

    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        Me.DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty

    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating

        ' Validation runs only while a cell is being edited.
        If Not DataGridView1.IsCurrentCellInEditMode Then Exit Sub

        If DataGridView1.Columns(e.ColumnIndex).Name = "CST" Then
            ' A blank CST cancels the edit and keeps the cell in edit mode. Otherwise the new
            ' value is written and the row is marked with origin "C", the same mark used for
            ' inserted records.
            If e.FormattedValue.ToString.Trim.Length = 0 Then e.Cancel = True Else DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString : DataGridView1.Rows(e.RowIndex).Cells("Origem").Value = "C"
        End If

        ' Error text is shown and then cleared only when the edit was cancelled. With no error,
        ' RefreshEdit redisplays the value that was just written.
        If DataGridView1.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
            If e.Cancel Then
                MsgBox(DataGridView1.Rows(e.RowIndex).ErrorText, MsgBoxStyle.Information, "MENSAGEM")
                DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
            End If
        Else
            DataGridView1.RefreshEdit()
        End If

    End Sub

    Private Sub cmbCFOP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCFOP.SelectedIndexChanged

        ' Changing the CFOP clears the CST so that a stale CST is not saved under a different
        ' CFOP.
        txtCST.Text = ""

    End Sub

    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        If e.RowIndex < 0 Then Exit Sub

        Try
            ' FindString returns the first combo item that starts with the row's CFOP, or -1 if
            ' none does. The combo is set before the text box because setting it raises
            ' SelectedIndexChanged, which clears txtCST.
            cmbCFOP.SelectedIndex = cmbCFOP.FindString(DataGridView1.Rows(e.RowIndex).Cells("CFOP").Value.ToString.Trim)
        Catch ex As Exception
            cmbCFOP.SelectedIndex = -1
        End Try
        txtCST.Text = DataGridView1.Rows(e.RowIndex).Cells("CST").Value.ToString.Trim

    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick

        Dim dataGridViewSortableColumn As DataGridViewColumn = DataGridView1.Columns(e.ColumnIndex)

        ' The sort direction toggles. A grid sorted ascending goes descending, and any other
        ' state, including unsorted, goes ascending.
        If DataGridView1.SortOrder = SortOrder.Ascending Then
            Me.DataGridView1.Sort(dataGridViewSortableColumn, System.ComponentModel.ListSortDirection.Descending)
        Else
            Me.DataGridView1.Sort(dataGridViewSortableColumn, System.ComponentModel.ListSortDirection.Ascending)
        End If

    End Sub

End Class

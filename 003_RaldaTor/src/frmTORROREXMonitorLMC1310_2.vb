''' <summary>
''' Shows and edits a monthly daily stock ledger for one tank and one product, then saves it or
''' imports it from a spreadsheet. Changing the competence month reloads the product combo, and
''' choosing a product reloads the tank combo; each of these changes, and a tank change, clears the
''' grid. Refresh fills the grid through LMC2.PopulaGridR1310, formats it and runs CalculaGrid.
''' CalculaGrid carries each day's physical close forward as the next day's opening and derives
''' available volume, book stock and loss or gain. Cell edits pass through CellValidating, which
''' recalculates the grid. Import checks sheet rows, then calls the save handler with the import
''' button as sender so the save runs as origin "XLS". Every LMC2 call is built from CaixaEntrada
''' and the picker's year and month, so callers must set CaixaEntrada before use.
''' </summary>
Public Class frmTORROREXMonitorLMC1310_2

    ''' <summary>
    ''' Supplies the spreadsheet connection string for import and the grid export.
    ''' </summary>
    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes
    Dim Modo As String = ""

    ''' <summary>
    ''' Passed to every LMC2 instance and to the exits detail form; it is also appended to that
    ''' form's title.
    ''' </summary>
    Public CaixaEntrada As String = ""

    ''' <summary>
    ''' The product-code check during import runs only when PRD or TSPED is "S" and this string is
    ''' not blank.
    ''' </summary>
    Public ConnectionStringSPED As String = ""
    Public TSPED As String = ""
    Public PRD As String = ""

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Builds day 01 of the current month and year; for example, month 3 is formatted as "03".
        ' Setting the text can raise dtpCompetencia_ValueChanged, which fills the product combo.
        Me.dtpCompetencia.Text = "01/" & Format(Val(Now.Month), "00") & "/" & Now.Year

        ' The grid stays empty until Refresh loads data.
        DataGridView1.Columns.Clear()
    End Sub

    Private Sub btnSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSair.Click
        ' The form is closed and then disposed in that order.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub bthRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click

        ' Both a tank and a product must be chosen before LMC2 can query the ledger.
        If cmbTanque.Text.Trim.Length = 0 Then
            MsgBox("Nenhuma Opção de Tanque Esta Selecionada", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        If cmbProduto.Text.Trim.Length = 0 Then
            MsgBox("Nenhuma Opção de Produto Esta Selecionada", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        ' The year is padded to four digits and the month to two, so July becomes "07".
        Dim objLMC2 As MideFen.LMC2 = New MideFen.LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, Format(Me.dtpCompetencia.Value.Year, "0000"), Format(Me.dtpCompetencia.Value.Month, "00"))

        Dim titanque As String = Me.cmbTanque.Text.Trim
        Dim tprod As String = Me.cmbProduto.Text.Trim

        ' PopulaGridR1310 fills the grid's columns and rows for the chosen tank and product.
        objLMC2.PopulaGridR1310(Me.DataGridView1, titanque, tprod)

        ' With one column or none there are no named ledger columns to format or lock, so
        ' formatting and row locking are skipped.
        If Me.DataGridView1.Columns.Count > 1 Then
            Call FormataDataGridView("")
            Dim i As Integer
            ' Rows with a blank product code are locked as a whole. Rows with a product keep the
            ' per-column read-only flags set in FormataDataGridView.
            For i = 0 To Me.DataGridView1.Rows.Count - 1
                If Me.DataGridView1.Rows(i).Cells("COD_ITEM").Value.ToString.Trim.Length = 0 Then
                    Me.DataGridView1.Rows(i).ReadOnly = True
                Else
                    Me.DataGridView1.Rows(i).ReadOnly = False
                End If
            Next
        End If

        'Habilita Cell Abertura apenas no 1º registro caso de ausencia de valor
        If Me.DataGridView1.Columns.Count > 1 AndAlso Me.DataGridView1.Rows.Count > 0 AndAlso Val(Me.DataGridView1.Rows(0).Cells("ESTQ_ABERTO").Value.ToString.Trim.Replace(",", ".")) = 0 Then
            ' The opening-stock column is read-only, but the first row's opening cell is unlocked
            ' when its value parses to 0 (for example "0,000" becomes "0.000", which is 0). This
            ' lets the user seed the chain that CalculaGrid starts from row 0.
            Me.DataGridView1.Rows(0).Cells("ESTQ_ABERTO").ReadOnly = False
        End If

        Me.btnSalvar.Enabled = True

        ' Derived columns are recomputed right away, so the grid shows consistent values before
        ' any edit.
        CalculaGrid()

        Exit Sub

    End Sub

    ' historia e estatiscas -> GED 6233
    Private Sub btnSalvar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSalvar.Click

        ' Saves the grid's table through LMC2. It is run by the Save button and also by the import
        ' handler.
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("Não Existem Registros na GRID para Serem Salvos!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If


        ' historia e estatiscas -> GED 6233
        Dim sOrigem = ""

        ' historia e estatiscas -> GED 6233
        If sender.name = "btnImportarTemplate" Then
            ' The import handler passes btnImportarTemplate as sender. That origin skips the
            ' book-stock check and the note in the confirmation text. The name lookup on sender is
            ' late-bound.
            sOrigem = "XLS"
        End If

        ' Every row is checked, and the first negative value stops the save with a message that
        ' names its day.
        For i = 0 To Me.DataGridView1.Rows.Count - 1
            ' historia e estatiscas -> GED 6233
            If Not sOrigem = "XLS" Then
                ' Val needs a dot decimal separator, so commas are replaced first: "-3,5" becomes
                ' -3.5.
                If Val(Me.DataGridView1.Rows(i).Cells("ESTQ_ESCR").Value.ToString.Trim.Replace(",", ".")) < 0 Then
                    MsgBox("Estoque Escritural na Linha no Dia " & Me.DataGridView1.Rows(i).Cells("DT_FECH").Value.ToString & " Não pode Ser Negativo", MsgBoxStyle.Exclamation, "MENSAEM")
                    Exit Sub
                End If
            End If

            ' A negative physical close is rejected for both origins.
            If Val(Me.DataGridView1.Rows(i).Cells("FECH_FISICO").Value.ToString.Trim.Replace(",", ".")) < 0 Then
                MsgBox("Estoque Final na Linha no Dia " & Me.DataGridView1.Rows(i).Cells("DT_FECH").Value.ToString & " Não pode Ser Negativo", MsgBoxStyle.Exclamation, "MENSAEM")
                Exit Sub
            End If
        Next


        Dim msg As String = "Deseja Salvar os Estoque ?"


        ' historia e estatiscas -> GED 6233
        If Not sOrigem = "XLS" Then
            msg &= vbCrLf & vbCrLf & "(somente os dias onde existem produtos/encerrantes informados é que serão efetivamente salvos)"
        End If

        ' Answering No leaves the grid unchanged and saves nothing.
        If MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim objLMC2 As MideFen.LMC2 = New MideFen.LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, Format(Me.dtpCompetencia.Value.Year, "0000"), Format(Me.dtpCompetencia.Value.Month, "00"))

        Dim dt As DataTable
        ' After import the source is a DataTable. Otherwise the source is read late-bound as an
        ' object with a tables collection, and its first table is used.
        If TypeOf Me.DataGridView1.DataSource Is DataTable Then
            dt = DirectCast(Me.DataGridView1.DataSource, DataTable)
        Else
            dt = Me.DataGridView1.DataSource.tables(0)
        End If

        ' historia e estatiscas -> GED 6233
        If Not objLMC2.SalvarRegistroR1310(dt, sOrigem, "frmTORROREXMonitorLMC1310", Nothing) Then
            MsgBox("Dados Não Foram Salvos!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        MsgBox("Processamento Concluído!", MsgBoxStyle.Information, "MENSAGEM")

    End Sub

    ''' <summary>
    ''' Modo "I" is used for imported sheets. It keeps the sheet's own headers and read-only state
    ''' and applies only the alignment, sizing and grid behaviour settings below.
    ''' </summary>
    Private Sub FormataDataGridView(ByVal Modo As String)

        Dim i As Integer

        If Modo <> "I" Then

            Me.DataGridView1.Columns("COD_ITEM").Visible = True
            ' NUM_TANQUE is hidden but still read by the double-click handler to filter the exits
            ' detail.
            Me.DataGridView1.Columns("NUM_TANQUE").Visible = False

            With Me.DataGridView1
                .Columns("DT_FECH").HeaderText = "Data"
                .Columns("COD_ITEM").HeaderText = "Produto"
                .Columns("ESTQ_ABERTO").HeaderText = "Estoque Abertura"
                .Columns("VOL_ENTR").HeaderText = "Volume Entrada"
                .Columns("VOL_DISP").HeaderText = "Volume Disponível"
                .Columns("VOL_SAIDAS").HeaderText = "Volume de Saída"
                .Columns("ESTQ_ESCR").HeaderText = "Estoque Escritural"
                .Columns("VAL_AJ_PERDA").HeaderText = "Ajuste Perda"
                .Columns("VAL_AJ_GANHO").HeaderText = "Ajuste Ganho"
                .Columns("FECH_FISICO").HeaderText = "Estoque Final"
                .Columns("ValUni").HeaderText = "Valor Unitário"
            End With

            ' At column level only FECH_FISICO and ValUni are editable. Refresh then locks rows
            ' without a product and may unlock the first opening cell.
            Me.DataGridView1.Columns("DT_FECH").ReadOnly = True
            Me.DataGridView1.Columns("COD_ITEM").ReadOnly = True
            Me.DataGridView1.Columns("ESTQ_ABERTO").ReadOnly = True
            Me.DataGridView1.Columns("VOL_ENTR").ReadOnly = True
            Me.DataGridView1.Columns("VOL_DISP").ReadOnly = True
            Me.DataGridView1.Columns("VOL_SAIDAS").ReadOnly = True
            Me.DataGridView1.Columns("ESTQ_ESCR").ReadOnly = True
            Me.DataGridView1.Columns("VAL_AJ_PERDA").ReadOnly = True
            Me.DataGridView1.Columns("VAL_AJ_GANHO").ReadOnly = True
            Me.DataGridView1.Columns("FECH_FISICO").ReadOnly = False
            Me.DataGridView1.Columns("ValUni").ReadOnly = False
            Me.DataGridView1.DefaultCellStyle.NullValue = ""

        End If

        ' The first column is centred and the others are right-aligned. The last column fills the
        ' remaining width, and the others size to their displayed cells.
        For i = 0 To Me.DataGridView1.ColumnCount - 1

            If i = 0 Then
                DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Else

                Me.DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If

            Me.DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            If i = DataGridView1.ColumnCount - 1 Then
                Me.DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Else
                Me.DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If

        Next

        Me.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.[False]

        ' Rows cannot be added or deleted, so the row set always matches what was loaded or
        ' imported.
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False

        Me.DataGridView1.AlternatingRowsDefaultCellStyle = New DataGridViewCellStyle() With {.BackColor = Color.FromArgb(216, 228, 248)}
        Me.DataGridView1.MultiSelect = False             'apenas 1 linha por vez
        ' The grid as a whole is editable, so the column and row flags set earlier decide which
        ' cells can change.
        Me.DataGridView1.ReadOnly = False
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.RowHeadersVisible = False        'icones de linha na esquerda


    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        ' Clears any message left by CellValidating once editing of the cell ends.
        DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty

    End Sub

    ''' <summary>
    ''' Because this handler is attached, the grid does not show its default data-error dialog.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The parameter named DataGridView1 hides the form's grid field and is typed Object, so every
    ''' call on it in this method is late-bound.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal DataGridView1 As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        Dim usercolumn As String


        ' Only a cell in edit mode is validated, so moving through cells without typing does
        ' nothing.
        If Not DataGridView1.IsCurrentCellInEditMode Then
            Return
        End If


        usercolumn = DataGridView1.Columns(e.ColumnIndex).Name

        ' The physical close must be present and greater than zero. A valid value is rewritten
        ' with three decimals: "12,5" becomes 12.5, which formats as 12.500 with the current
        ' culture's separator. A value below 1, such as 0.5, formats as ".500".
        If usercolumn = "FECH_FISICO" Then

            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Estoque Final do Dia é obrigatório."
                e.Cancel = True
            ElseIf Val(e.FormattedValue.ToString.Replace(",", ".")) <= 0 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Estoque Final do Dia Inválido!"
                e.Cancel = True
            Else
                DataGridView1.Rows(e.RowIndex).Cells("FECH_FISICO").Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#.000")
            End If

        ElseIf usercolumn = "ValUni" Then

            ' An empty unit value needs no separate check, because Val of an empty string is 0 and
            ' fails the "<= 0" test.
            If Val(e.FormattedValue.ToString.Replace(",", ".")) <= 0 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Valor Unitário Inválido!"
                e.Cancel = True
            Else
                DataGridView1.Rows(e.RowIndex).Cells("ValUni").Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#.000")
            End If

        ElseIf usercolumn = "ESTQ_ABERTO" Then

            ' The opening stock may be zero but not empty or negative, so a row-0 seed of 0 is
            ' accepted.
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Estoque Abertura é obrigatório."
                e.Cancel = True
            ElseIf Val(e.FormattedValue.ToString.Replace(",", ".")) < 0 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Estoque Abertura do Dia Inválido!"
                e.Cancel = True
            Else
                DataGridView1.Rows(e.RowIndex).Cells("ESTQ_ABERTO").Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#.000")
            End If

        End If

        ' On a cancelled value the message is shown and the row error is cleared, and the cell
        ' stays in edit. Otherwise RefreshEdit pushes the reformatted value back into the editor.
        If DataGridView1.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
            If e.Cancel Then
                MsgBox(DataGridView1.Rows(e.RowIndex).ErrorText, MsgBoxStyle.Information, "MENSAGEM")

                DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty

            End If

        Else
            DataGridView1.RefreshEdit()
        End If

        ' The whole grid is recalculated after every validated edit, including cancelled ones.
        Call CalculaGrid()

    End Sub

    Private Sub cmbProduto_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbProduto.SelectedIndexChanged

        ' Any grid shown for the previous product no longer applies, so its columns are removed
        ' first.
        Me.DataGridView1.Columns.Clear()

        If Me.cmbProduto.Text.Trim.Length = 0 Then Exit Sub

        'por produtocarrega a combo de tanques onde o produto está presente na configuração e não apenas todos

        Dim objLMC2 As MideFen.LMC2 = New MideFen.LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, Format(Me.dtpCompetencia.Value.Year, "0000"), Format(Me.dtpCompetencia.Value.Month, "00"))

        ' The tank combo is refilled with only the tanks linked to the chosen product.
        Call objLMC2.PopulaComboProdutosTanquesFiltro(Me.cmbTanque, Me.cmbProduto.Text.Trim)

    End Sub

    ''' <summary>
    ''' Recomputes the derived columns from top to bottom. Each dated row's opening is the previous
    ''' such row's physical close. For example, opening 1000 plus entries 500 gives available 1500;
    ''' minus exits 300 gives book 1200; a physical close of 1190 gives loss 10 and gain 0, and the
    ''' next row opens at 1190.
    ''' </summary>
    Private Sub CalculaGrid()
        Dim Abertura As String
        Dim i As Integer
        Dim Fisico As String

        ' An empty grid has no row 0 to seed from.
        If Me.DataGridView1.Rows.Count = 0 Then Exit Sub

        ' Only row 0's opening comes from the grid; every later opening is overwritten from the
        ' chain.
        Abertura = Format(Val(Me.DataGridView1.Rows(0).Cells("ESTQ_ABERTO").Value.ToString.Trim.Replace(",", ".")), "#.000")
        For i = 0 To Me.DataGridView1.Rows.Count - 1
            ' Rows without a product are skipped and do not move the chain forward.
            If Me.DataGridView1.Rows(i).Cells("COD_ITEM").Value.ToString.Trim.Length <> 0 Then

                Me.DataGridView1.Rows(i).Cells("ESTQ_ABERTO").Value = Abertura
                ' Available volume is the opening plus entries, and book stock below is available
                ' minus exits.
                Me.DataGridView1.Rows(i).Cells("VOL_DISP").Value = Format((Val(Me.DataGridView1.Rows(i).Cells("ESTQ_ABERTO").Value.ToString.Replace(",", ".")) + Val(Me.DataGridView1.Rows(i).Cells("VOL_ENTR").Value.ToString.Replace(",", "."))), "#.000")

                Me.DataGridView1.Rows(i).Cells("ESTQ_ESCR").Value = Format(Val(Me.DataGridView1.Rows(i).Cells("VOL_DISP").Value.ToString.Replace(",", ".")) - Val(Me.DataGridView1.Rows(i).Cells("VOL_SAIDAS").Value.ToString.Replace(",", ".")), "#.000")

                ' A physical close of zero or blank defaults to the book stock, which makes that
                ' day's difference zero.
                If Val(Me.DataGridView1.Rows(i).Cells("FECH_FISICO").Value.ToString.Replace(",", ".")) = 0 Then
                    Me.DataGridView1.Rows(i).Cells("FECH_FISICO").Value = Format(Val(Me.DataGridView1.Rows(i).Cells("ESTQ_ESCR").Value.ToString.Replace(",", ".")), "#.000")
                End If

                ' A positive difference means physical is above book (gain); a negative one means
                ' it is below (loss).
                Fisico = Format(Val(Me.DataGridView1.Rows(i).Cells("FECH_FISICO").Value.ToString.Replace(",", ".")) - Val(Me.DataGridView1.Rows(i).Cells("ESTQ_ESCR").Value.ToString.Replace(",", ".")), "#.000")

                ' Both adjustments are reset first so only one of them holds a value per row.
                Me.DataGridView1.Rows(i).Cells("VAL_AJ_PERDA").Value = "0,00"
                Me.DataGridView1.Rows(i).Cells("VAL_AJ_GANHO").Value = "0,00"

                '   LMC informação do valor 	Cálculo:
                ' ajuste de GANHO 	Valor Físico - Valor Teórico, sendo o Valor Físico maior que o Teórico
                ' ajuste de PERDA 	Valor Físico - Valor Teórico, sendo o Valor Físico menor que o Teórico

                If Val(Fisico.Replace(",", ".")) < 0 Then
                    ' Loss is stored as a positive number: a difference of -10 is stored as
                    ' 10.000.
                    Me.DataGridView1.Rows(i).Cells("VAL_AJ_PERDA").Value = Format((Val(Fisico.Replace(",", ".")) * -1), "#.000")
                Else
                    Me.DataGridView1.Rows(i).Cells("VAL_AJ_GANHO").Value = Fisico
                End If

                ' This row's physical close, as text, becomes the opening of the next dated row.
                Abertura = Me.DataGridView1.Rows(i).Cells("FECH_FISICO").Value.ToString.Trim

            End If
        Next

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' Clicks on headers give negative indexes and are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        ' Only the exits column opens the detail form, which lists that tank's exits for that day.
        If DataGridView1.Columns(e.ColumnIndex).Name = "VOL_SAIDAS" Then
            Dim frmTORROREXMonitorLMC1320_2 As New frmRFDMonitorLMC1320_2

            frmTORROREXMonitorLMC1320_2.Text = frmTORROREXMonitorLMC1320_2.Text & " -    (" & CaixaEntrada.Trim & ")"
            frmTORROREXMonitorLMC1320_2.CaixaEntrada = Me.CaixaEntrada

            frmTORROREXMonitorLMC1320_2.TanqueFiltrado = Me.DataGridView1.Rows(e.RowIndex).Cells("NUM_TANQUE").Value.ToString.Trim
            ' The date is parsed with CDate and passed as dd/MM/yyyy text.
            frmTORROREXMonitorLMC1320_2.DataMovimento = Format(CDate(Me.DataGridView1.Rows(e.RowIndex).Cells("DT_FECH").Value.ToString.Trim), "dd/MM/yyyy")
            frmTORROREXMonitorLMC1320_2.VOL_SAIDAS = Me.DataGridView1.Rows(Me.DataGridView1.CurrentCell.RowIndex).Cells("VOL_SAIDAS").Value.ToString.Trim

            Me.Cursor = Cursors.WaitCursor

            Application.DoEvents()

            ' The form is shown modally, so the value read back below reflects what the user left
            ' there.
            frmTORROREXMonitorLMC1320_2.ShowDialog()

            Me.Cursor = Cursors.Default

            ' The exits value returned by the detail form replaces the grid cell before that form
            ' is disposed.
            Me.DataGridView1.Rows(Me.DataGridView1.CurrentCell.RowIndex).Cells("VOL_SAIDAS").Value = frmTORROREXMonitorLMC1320_2.VOL_SAIDAS
            frmTORROREXMonitorLMC1320_2.Dispose()

        End If


    End Sub

    Private Sub cmbTanque_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbTanque.SelectedIndexChanged

        ' A grid loaded for another tank is cleared so it cannot be saved under the new selection.
        Me.DataGridView1.Columns.Clear()

    End Sub

    ''' <summary>
    ''' gerar estrutura do modelo para importar informações
    ''' </summary>
    ''' <param name="sender">através de qual botão ele foi chamado? 
    ''' 1-btnGerarTemplateExemplo = XLS em branco
    ''' 2-btnGerarTemplateGrid = XLS carrega conteúdo da grid
    ''' </param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnGerarTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGerarTemplateExemplo.Click, btnGerarTemplateGrid.Click
        Dim mensagem As String
        Dim sOrigem As String = ""

        'ver origem do load e criar variavel
        If sender.name = "btnGerarTemplateExemplo" Then
            sOrigem = "Medição"
        ElseIf sender.name = "btnGerarTemplateGrid" Then
            sOrigem = "MediçãoGrid"

            If Me.cmbTanque.Text.Trim.Length = 0 Then
                MsgBox("Nenhuma Opção de Tanque Esta Selecionada", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

            If (Me.cmbProduto.Text.Trim.Length = 0) Or (Me.cmbProduto.Text.Trim = "<todos>") Then
                MsgBox("Nenhuma Opção de Produto Esta Selecionada", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If
        End If

        Me.sfd.FileName = ""
        Me.sfd.DefaultExt = "XLS"
        Me.sfd.Filter = "Planilha Excel|*.XLS*"

        ' Cancelling the save dialog or the confirmation writes no file.
        If Me.sfd.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        mensagem = "Gerar Template em " & Me.sfd.FileName.Trim & vbCrLf

        If MsgBox(mensagem & vbCrLf & "Confirma ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim objLMC2 As MideFen.LMC2 = New MideFen.LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, Format(Me.dtpCompetencia.Value.Year, "0000"), Format(Me.dtpCompetencia.Value.Month, "00"))

        ' Only the grid variant passes the selected product and tank to LMC2 before MontarTemplate
        ' writes the file.
        If sOrigem = "MediçãoGrid" Then
            objLMC2.COD_ITEM = Me.cmbProduto.Text.Trim
            objLMC2.NUM_TANQUE = Me.cmbTanque.Text.Trim
        End If


        objLMC2.MontarTemplate(Me.DataGridView1, Me.sfd.FileName.Trim, sOrigem)

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' importar dados de planilha para Grid local
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnImportarTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImportarTemplate.Click

        ' Reads sheet Plan1$ into the grid, checks every row and saves only when no problem is
        ' found. The grid is cleared afterwards in every case.
        Me.ofd.FileName = ""

        If Me.ofd.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub


        Dim mensagem As String

        mensagem = "Deseja Importar para a Grid os Dados da Planilha como especificado:" & vbCrLf
        mensagem &= vbCrLf & "Origem: " & Me.ofd.FileName.Trim
        mensagem &= vbCrLf & "Dados na Aba: [Plan1$]"
        mensagem &= vbCrLf & "Excel Versão: 2007"

        mensagem &= vbCrLf & vbCrLf & "ATENÇÃO 1:"
        mensagem &= vbCrLf & "Após esta etapa de importação, voce deverá trazer na grid cada tanque existente e salva-lo novamente para que os valores de estoque escritural de cada dia sejam recomputados com base nas suas informações importadas."

        mensagem &= vbCrLf & vbCrLf & "ATENÇÃO 2:"
        mensagem &= vbCrLf & "Certifique-se de executar esta importação somente após a conclusão da entrada das informações referentes aos Encerrantes de cada bico!"


        mensagem &= vbCrLf & vbCrLf & "Confirma a Importação e Salva no Banco de Dados ?"

        If MsgBox(mensagem, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.DataGridView1.DataSource = Nothing
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.Columns.Clear()

        ' RetornaProviderExcel builds the OleDb connection string from the chosen file.
        Dim myConn As String = Funcoes.RetornaProviderExcel(Me.ofd.FileName.Trim)

        Try
            ' Every column of sheet Plan1$ is loaded into a new DataTable that becomes the grid
            ' source.
            Dim mySQL As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [Plan1$]", myConn)

            Dim theData As New DataTable
            mySQL.Fill(theData)
            Me.DataGridView1.DataSource = theData

            ' Formatting uses mode "I", so the sheet's headers are kept as they are.
            If Me.DataGridView1.Columns.Count > 1 Then Call FormataDataGridView("I")

            Me.btnSalvar.Enabled = True
            Dim prod As String = ""
            Dim sDetalhe As String = ""
            Dim produtosBase As String = ""
            Dim produtosPlan As String = ""

            Dim dt_fech As String = ""
            Dim inconsistencias As String = ""

            Dim i As Integer
            For i = 0 To DataGridView1.Rows.Count - 1

                'valida data
                If DataGridView1.Columns.Contains("DT_FECH") Then
                    ' Templates may carry either the field names or the display headers, so
                    ' DT_FECH or "Data" is read, and COD_ITEM or "Produto" below.
                    dt_fech = DataGridView1.Rows(i).Cells("DT_FECH").Value.ToString.Trim
                Else
                    dt_fech = DataGridView1.Rows(i).Cells("Data").Value.ToString.Trim
                End If

                ' A row whose date is not valid, or whose year and month differ from the picker's,
                ' is listed as an inconsistency. For example, any date in the next month fails the
                ' "yyyyMM" comparison.
                If Not IsDate(dt_fech) Then
                    inconsistencias &= "DT_FECH: " & dt_fech & ","
                Else
                    'Valida se todos os dados são da competência
                    If Not Format(Me.dtpCompetencia.Value, "yyyyMM") = Format(CDate(dt_fech), "yyyyMM") Then
                        inconsistencias &= "DT_FECH: " & dt_fech & ","
                    End If
                End If

                ' somente nos ambientes com o SPED interno abilitado
                If (Me.PRD = "S" Or Me.TSPED = "S") And ConnectionStringSPED.Trim.Length <> 0 Then

                    ' verificar se código do produto existe
                    If Me.DataGridView1.Columns.Contains("COD_ITEM") Then
                        prod = DataGridView1.Rows(i).Cells("COD_ITEM").Value.ToString.Trim
                    Else
                        prod = DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim
                    End If

                    ' Codes already found are kept in a comma list so repeated codes skip the
                    ' lookup. A blank code is never looked up.
                    If prod.Length <> 0 AndAlso ("," & produtosBase).IndexOf("," & prod & ",") < 0 Then
                        Dim objproduto As New MideFen.Produtos(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB, Me.ConnectionStringSPED)
                        Dim sCODIGO As String = ""
                        Dim sGerado As String = ""

                        ' SelectItem returning a blank string marks the code as not found. Found
                        ' codes are added to the list used to skip later lookups.
                        If objproduto.SelectItem(prod, True, sCODIGO, sGerado, False, "").Trim.Length = 0 Then
                            inconsistencias &= "COD_ITEM: " & prod & ","
                        Else
                            produtosBase &= prod & ","
                        End If
                    End If
                End If
            Next


            ' Any problem aborts the import with the full list and disables Save, so nothing from
            ' the sheet reaches the database.
            If Not inconsistencias.Trim.Length = 0 Then
                Dim stra As String
                stra = "Inconsistências encontradas na Planilha. Motivos:" & vbCrLf
                stra &= vbCrLf & "  -> ITENS e/ou TANQUES Inexistentes no Cadastro"
                stra &= vbCrLf & "  -> Datas Inváldas ou Divergentes com a Competência Selecionada na Tela" & vbCrLf
                stra &= vbCrLf & inconsistencias

                MsgBox(stra, MsgBoxStyle.Critical, "MENSAGEM")
                Me.btnSalvar.Enabled = False
                Exit Sub
            End If

            ' Calling the save handler with the import button as sender makes it save with origin
            ' "XLS". The user still confirms the save there.
            Call btnSalvar_Click(Me.btnImportarTemplate, e)

            mensagem = "ATENÇÃO:"
            mensagem &= vbCrLf & "Voce deverá AGORA trazer na grid cada tanque existente e salva-lo novamente para que os valores de estoque escritural de cada dia sejam recomputados com base nas suas informações importadas."

            Exit Sub

        Catch ss As Exception
            MsgBox("Erro Na Leitura do XLS: " & ss.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            ' The grid is cleared after success, after an inconsistency exit and after an error,
            ' so imported rows never stay on screen.
            Me.DataGridView1.DataSource = Nothing
            Me.DataGridView1.Rows.Clear()
            Me.DataGridView1.Columns.Clear()
        End Try

    End Sub

    'cópia consulta para excel
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        If MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." & vbCrLf & vbCrLf & "Exportar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The grid is exported as it is shown through Funcoes.ExportToExcel, after the user
        ' confirms.
        Funcoes.ExportToExcel(Me.DataGridView1, "", False, False)

    End Sub


    Private Sub dtpCompetencia_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpCompetencia.ValueChanged

        ' A new competence month clears the grid. The product combo is refilled without a product
        ' filter, the first entry is selected and the tank is cleared.
        Me.DataGridView1.Columns.Clear()

        Dim objLMC2 As MideFen.LMC2 = New MideFen.LMC2(My.Settings.ConnectionStringDB, CaixaEntrada, Format(Me.dtpCompetencia.Value.Year, "0000"), Format(Me.dtpCompetencia.Value.Month, "00"))
        Call objLMC2.PopulaComboProdutosTanquesFiltro(Me.cmbProduto, "")

        ' Selecting index 0 raises cmbProduto_SelectedIndexChanged, which refills the tank combo
        ' for that product.
        Me.cmbProduto.SelectedIndex = 0
        Me.cmbTanque.SelectedIndex = -1

    End Sub

    Private Sub frmTORROREXMonitorLMC1310_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'ctrl-v
        If e.Control = True And e.KeyCode = Keys.V Then
            Dim i As Integer
            For i = 0 To Me.DataGridView1.Rows.Count - 1
                Me.DataGridView1.Rows(i).Cells("ValUni").Value = Clipboard.GetText
            Next
        End If

    End Sub
End Class

''' <summary>
''' Maintains a table of observation codes and their complement texts through a grid and an edit
''' panel (gp). Every action builds a new TORROREXObservacoes from the four public connection and
''' inbox fields, so the caller must set them before the form loads. Loading seeds the standard
''' observations and then fills the grid. Clicking a row loads that record in alteration mode, and
''' Novo switches to inclusion mode. The Acao field carries that mode ("I" or "A") into Salvar, and
''' both Salvar and Excluir refuse to run against the historical server.
''' </summary>
Public Class frmObservacoes


    ''' <summary>
    ''' Used only for the numeric reading of the code in Consistencias.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes

    Public ConnectionStringSPED As String = ""
    Public CaixaEntrada As String = ""
    ''' <summary>
    ''' "I" means inclusion and "A" means alteration. It starts empty, so Salvar in that state
    ''' includes or alters nothing but still refreshes the grid.
    ''' </summary>
    Public Acao As String = ""
    Public MySettingsEstaServidorHistorico As String = ""
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The panel stays locked until Novo or a row click picks a mode.
        gp.Enabled = False
        'cria observaçoes padroes de ajustes de c195/c595 que podem ser apresentadas em ambos os tipos de ajustes
        Dim objTORROREXObservacoes As New TORROREXObservacoes(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)
        objTORROREXObservacoes.IncluirObservacoesPadroesDeAjustes()

        ' The window title lists the C855/C895 registers only when the clock is past a fixed
        ' cutoff.
        If Now() < CDate("2023/01/01") Then
            Text = "(T310) - Tabela de Observações para Ajustes C195/C595/D195"
        Else
            Text = "(T310) - Tabela de Observações para Ajustes C195/C595/D195/C855/C895"
        End If

        ' Reuses the refresh handler so the first grid load gets the same formatting and cleared
        ' fields as a manual refresh.
        btnRefresh_Click(sender, e)
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim objTORROREXObservacoes As New TORROREXObservacoes(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)
        objTORROREXObservacoes.PopulaGrid(dtgDados)
        FormataDataGridView()
        ' Clears the text boxes after reloading, so no stale record stays in the panel.
        LimpaTela()
    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        Acao = "I"
        gp.Enabled = True
        LimpaTela()
        ' Only a new record may have its key typed. Existing rows lock the code so an alteration
        ' cannot change the key.
        LiberaCamposPrimaryKey(True)
        txtCOD_OBS.Focus()
    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        ' Validation runs before the confirmation prompt, so the user is never asked to confirm
        ' invalid data.
        If Consistencias() = False Then Exit Sub
        If MsgBox("Deseja Salvar o Registro?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
        Dim objTORROREXObservacoes As New TORROREXObservacoes(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)
        objTORROREXObservacoes.COD_OBS = txtCOD_OBS.Text.Trim()
        objTORROREXObservacoes.TXT_COMPL = txtTXT_COMPL.Text.Trim()
        If Acao = "I" Then
            If objTORROREXObservacoes.IncluirRegistro = False Then
                MsgBox("Inclusão Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
                ' Exits before the refresh, which keeps the panel enabled with the typed values so
                ' the user can correct them.
                Exit Sub
            End If
        ElseIf Acao = "A" Then
            If objTORROREXObservacoes.AlterarRegistro = False Then
                MsgBox("Alteração Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If
        End If
        btnRefresh_Click(sender, e)
        ' The panel is locked again only after a successful save.
        gp.Enabled = False
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        ' Deletion also requires both fields to be filled and the code to be at most 96, because
        ' it shares the save validation.
        If Consistencias() = False Then Exit Sub
        If MsgBox("Deseja Excluir o Registro?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
        Dim objTORROREXObservacoes As New TORROREXObservacoes(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)
        objTORROREXObservacoes.COD_OBS = txtCOD_OBS.Text.Trim()
        objTORROREXObservacoes.TXT_COMPL = txtTXT_COMPL.Text.Trim()
        If objTORROREXObservacoes.ExcluirRegistro() = False Then
            MsgBox("Exclusão Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
        End If
        ' The grid is reloaded even when the deletion fails. The panel is left enabled.
        btnRefresh_Click(sender, e)
    End Sub

    Private Sub dtgDados_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgDados.CellEnter
        ' A negative row index is the header row, which has no record to load.
        If e.RowIndex < 0 Then Exit Sub
        Acao = "A"
        LimpaTela()
        Dim objTORROREXObservacoes As New TORROREXObservacoes(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)
        objTORROREXObservacoes.COD_OBS = dtgDados.Rows(e.RowIndex).Cells("COD_OBS").Value.ToString().Trim()
        ' If the lookup fails, the fields stay cleared by LimpaTela and the panel keeps its
        ' previous enabled state.
        If objTORROREXObservacoes.SelectRegistro() = False Then
            Exit Sub
        End If
        txtCOD_OBS.Text = objTORROREXObservacoes.COD_OBS
        txtTXT_COMPL.Text = objTORROREXObservacoes.TXT_COMPL
        btnExcluir.Enabled = True
        LiberaCamposPrimaryKey(False)
        gp.Enabled = True

    End Sub
    Private Sub LimpaTela()
        txtCOD_OBS.Text = ""
        txtTXT_COMPL.Text = ""
    End Sub
    Private Sub FormataDataGridView()

        With dtgDados
            .Columns("COD_OBS").HeaderText = "Observação"
            .Columns("TXT_COMPL").HeaderText = "Complemento"
        End With

        dtgDados.DefaultCellStyle.NullValue = ""

        ' The last column fills the remaining width, and earlier columns size to their visible
        ' cells. With two columns, "Observação" fits its content and "Complemento" takes the rest.
        For i As Integer = 0 To dtgDados.ColumnCount - 1
            If i = dtgDados.ColumnCount - 1 Then
                dtgDados.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Else
                dtgDados.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next

        dtgDados.DefaultCellStyle.WrapMode = DataGridViewTriState.False

        dtgDados.AllowUserToAddRows = False
        dtgDados.AllowUserToDeleteRows = False
        dtgDados.AllowUserToResizeColumns = True
        dtgDados.AllowUserToResizeRows = False

        Dim dataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle
        ' Sets a light background on alternating rows.
        dataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        dtgDados.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle3

        dtgDados.MultiSelect = False

        ' The grid is display-only. All edits go through the text boxes and the buttons.
        dtgDados.ReadOnly = True
        dtgDados.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dtgDados.RowHeadersVisible = False

    End Sub
    ''' <summary>
    ''' Checks run in order, and only the first failure is reported. An empty code takes precedence
    ''' over an empty complement.
    ''' </summary>
    Private Function Consistencias() As Boolean
        Dim OK As Boolean = False

        If txtCOD_OBS.Text.Length() = 0 Then
            MsgBox("campo CÓDIGO OBSERVAÇÃO é obrigatório", MsgBoxStyle.Exclamation, "MENSAGEM")
        ElseIf txtTXT_COMPL.Text.Length() = 0 Then
            MsgBox("campo COMPLEMENTO é obrigatório", MsgBoxStyle.Exclamation, "MENSAGEM")
        ElseIf Funcoes.MyVal(txtCOD_OBS.Text) > 96 Then
            MsgBox("campo CÓDIGO OBSERVAÇÃO não pode ser Maior que 96! Código reservado somente para ajustes automaticos!", MsgBoxStyle.Exclamation, "MENSAGEM")
        Else
            OK = True
        End If
        Return OK
    End Function
    Private Sub LiberaCamposPrimaryKey(ByVal Libera As Boolean)
        ' Always disables first and re-enables only when Libera is True, so any other call leaves
        ' the key locked.
        txtCOD_OBS.Enabled = False
        If Libera = True Then txtCOD_OBS.Enabled = True
    End Sub
    Private Sub CriaObservacoesAutomaticas()

    End Sub
End Class

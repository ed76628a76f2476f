' Maintains five code-and-description tables (Departamento, Setor, Familia, Grupo and SubGrupo) in
' a Windows Forms window. Each read and write goes through a new RFDINV object built from
' ConnectionStringSPED. The field Tabela names the table in use, and only DefineControlesAcionados
' sets it, either from the five table buttons or from code. Acao records whether the next save
' inserts ("I") or alters ("A"). The usual path is: choose a table, and Refresh fills its grid;
' entering a row loads that record with Acao "A", or New clears the fields with Acao "I"; Save
' then validates through Consistencias, writes and refreshes. SubGrupo records hang on a group, so
' several handlers switch Tabela to Grupo and back around a nested refresh to keep both grids and
' the group fields in step.
Imports System
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports RalvaNia
Imports TORROREXCripto
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports System.Windows.Forms
Imports CrystalDecisions.Windows.Forms

''' <summary>
''' Every handler picks its branch by comparing the string in Tabela with the five table names; a
''' value outside those names makes each branch chain do nothing.
''' </summary>
Public Class RFDINV0001
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Appears only in the message that blocks Save and Delete when ManutencaoProibida is True.
    ''' </summary>
    Public CaixaEntradaBaseRelacionaProduto As String
    ''' <summary>
    ''' When True, Save and Delete stop with a message before any database call; New, Refresh and
    ''' row entry still work.
    ''' </summary>
    Public ManutencaoProibida As Boolean = False
    ''' <summary>
    ''' Only the exact value "S" blocks New, Save and Delete; any other value, including the empty
    ''' default, allows them.
    ''' </summary>
    Public EstaServidorHistorico As String = ""
    ''' <summary>
    ''' Passed to every RFDINV created in this form; each handler builds its own fresh instance
    ''' instead of keeping one.
    ''' </summary>
    Public ConnectionStringSPED As String = ""
    ''' <summary>
    ''' Holds "I" after New and "A" after a grid row is entered; Save writes nothing for any other
    ''' value but still refreshes.
    ''' </summary>
    Public Acao As String = ""
    ''' <summary>
    ''' Empty until a table button is pressed, so until then New, Save and Delete return silently
    ''' and Refresh asks the user to pick a table.
    ''' </summary>
    Dim Tabela As String = ""

    ''' ---------------------------------------------------------------------------------
    ''' <summary>
    ''' Fechar a Janela
    ''' </summary>
    ''' ---------------------------------------------------------------------------------
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        ' Closes the form and then disposes it explicitly.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' ---------------------------------------------------------------------------------
    ''' <summary>
    ''' Novo Registro da Tabela
    ''' </summary>
    ''' ---------------------------------------------------------------------------------
    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        ' With no table chosen there is nothing to prepare, and no message is shown.
        If Tabela.Length = 0 Then
            Exit Sub
        End If

        Acao = "I"

        ' For SubGrupo these two calls clear and unlock only the subgroup fields; the branch below
        ' handles the group fields.
        LimpaTela(Tabela)

        HabilitaCamposChave(Tabela, True)

        ' Each simple table needs only its panel enabled and focus on the code box, which
        ' HabilitaCamposChave has just unlocked.
        If Tabela = "Departamento" Then
            panDepartamento.Enabled = True
            txtCodigoDepartamento.Focus()
            lblDepartamento.Text = "editando..."
            Exit Sub
        End If

        If Tabela = "Setor" Then
            panSetor.Enabled = True
            txtCodigoSetor.Focus()
            lblSetor.Text = "editando..."
            Exit Sub
        End If

        If Tabela = "Familia" Then
            panFamilia.Enabled = True
            txtCodigoFamilia.Focus()
            lblFamilia.Text = "editando..."
            Exit Sub
        End If

        If Tabela = "Grupo" Then
            panGrupo.Enabled = True
            txtCodigoGrupo.Focus()
            lblGrupo.Text = "editando..."
            Exit Sub
        End If

        ' A new subgroup needs a group, so the group grid is reloaded while the group code and
        ' description already shown are kept.
        If Tabela = "SubGrupo" Then
            Dim RFDINV As New RFDINV(ConnectionStringSPED)
            Dim EstaAtualizandoGridGrupo As Boolean = False
            If Not EstaAtualizandoGridGrupo Then
                ' DefineControlesAcionados sets Tabela to "Grupo", so the nested refresh reloads
                ' the group grid and clears the group fields, which are put back after it. The
                ' DefineControlesAcionados call below restores "SubGrupo".
                Dim CodigoGrupo As String = txtCodigoGrupo.Text
                Dim DescricaoGrupo As String = txtDescricaoGrupo.Text
                DefineControlesAcionados(btnGrupo, e)
                btnRefresh_Click(sender, e)
                txtCodigoGrupo.Text = CodigoGrupo
                txtDescricaoGrupo.Text = DescricaoGrupo
                EstaAtualizandoGridGrupo = True
            End If
            ' The group panel is locked so the group code cannot change while the subgroup is
            ' being entered.
            panGrupo.Enabled = False
            lblGrupo.Text = ""
            ' Switching back to SubGrupo keeps the group and subgroup data, because
            ' DefineControlesAcionados clears those only for the first three table buttons.
            DefineControlesAcionados(btnSubGrupo, e)
            Acao = "I"
            panSubGrupo.Enabled = True
            txtCodigoSubGrupo.Focus()
            lblSubGrupo.Text = "editando..."

        End If

    End Sub

    ''' ---------------------------------------------------------------------------------
    ''' <summary>
    ''' Salvar Registro
    ''' </summary>
    ''' ---------------------------------------------------------------------------------
    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click

        ' Checked before any table or permission test, so the historical-database message appears
        ' even with no table chosen.
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        Dim RFDINV As RFDINV
        If Tabela.Length = 0 Then
            Exit Sub
        End If
        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." _
                   & vbCrLf & _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        ' Validation runs before the confirmation, so the user is asked to save only complete
        ' data; on failure the offending box is left highlighted and focused.
        If Consistencias(Tabela) = False Then
            Exit Sub
        End If

        If MsgBox("Deseja Salvar o Registro?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Text is trimmed before it is assigned, so a code typed as "  01 " is stored as "01".
        RFDINV = New RFDINV(ConnectionStringSPED)

        If Tabela = "Departamento" Then
            RFDINV.Codigo = txtCodigoDepartamento.Text.Trim
            RFDINV.Descricao = txtDescricaoDepartamento.Text.Trim
            ' The include and alter calls return a Boolean; False only shows a message, and the
            ' grid is refreshed in either case.
            If Acao = "I" Then
                Dim SalvarParam = RFDINV.IncluirRegistroDepartamento
                If SalvarParam = False Then
                    MsgBox("Inclusão não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
                End If
            ElseIf Acao = "A" Then
                Dim SalvarParam = RFDINV.AlterarRegistroDepartamento
                If SalvarParam = False Then
                    MsgBox("Alteração não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
                End If
            End If
        ElseIf Tabela = "Setor" Then
            RFDINV.Codigo = txtCodigoSetor.Text.Trim
            RFDINV.Descricao = txtDescricaoSetor.Text.Trim
            If Acao = "I" Then
                Dim SalvarParam = RFDINV.IncluirRegistroSetor
                If SalvarParam = False Then
                    MsgBox("Inclusão não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
                End If
            ElseIf Acao = "A" Then
                Dim SalvarParam = RFDINV.AlterarRegistroSetor
                If SalvarParam = False Then
                    MsgBox("Alteração não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
                End If
            End If
        ElseIf Tabela = "Familia" Then
            RFDINV.Codigo = txtCodigoFamilia.Text.Trim
            RFDINV.Descricao = txtDescricaoFamilia.Text.Trim
            If Acao = "I" Then
                Dim SalvarParam = RFDINV.IncluirRegistroFamilia
                If SalvarParam = False Then
                    MsgBox("Inclusão não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
                End If
            ElseIf Acao = "A" Then
                Dim SalvarParam = RFDINV.AlterarRegistroFamilia
                If SalvarParam = False Then
                    MsgBox("Alteração não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
                End If
            End If
        ElseIf Tabela = "Grupo" Then
            RFDINV.Codigo = txtCodigoGrupo.Text.Trim
            RFDINV.Descricao = txtDescricaoGrupo.Text.Trim
            If Acao = "I" Then
                Dim SalvarParam = RFDINV.IncluirRegistroGrupo
                If SalvarParam = False Then
                    MsgBox("Inclusão não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
                End If
            ElseIf Acao = "A" Then
                Dim SalvarParam = RFDINV.AlterarRegistroGrupo
                If SalvarParam = False Then
                    MsgBox("Alteração não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
                End If
            End If
        ElseIf Tabela = "SubGrupo" Then
            ' A subgroup is saved with its group code taken from txtCodigoGrupo, which the New and
            ' Refresh paths restore after their nested group reload.
            RFDINV.CodigoGrupo = txtCodigoGrupo.Text.Trim
            RFDINV.Codigo = txtCodigoSubGrupo.Text.Trim
            RFDINV.Descricao = txtDescricaoSubGrupo.Text.Trim
            If Acao = "I" Then
                Dim SalvarParam = RFDINV.IncluirRegistroSubGrupo
                If SalvarParam = False Then
                    MsgBox("Inclusão não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
                End If
            ElseIf Acao = "A" Then
                Dim SalvarParam = RFDINV.AlterarRegistroSubGrupo
                If SalvarParam = False Then
                    MsgBox("Alteração não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
                End If
            End If
        End If

        ' Refresh reloads the grid and clears the fields; the key is then locked, so its code box
        ' stays disabled until New unlocks it again.
        btnRefresh_Click(sender, e)
        HabilitaCamposChave(Tabela, False)

    End Sub

    ''' ---------------------------------------------------------------------------------
    ''' <summary>
    ''' Excluir Registro
    ''' </summary>
    ''' ---------------------------------------------------------------------------------
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        ' Deleting is refused on the historical connection before any other check.
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        Dim RFDINV As RFDINV
        If Tabela.Length = 0 Then
            Exit Sub
        End If
        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." _
                   & vbCrLf & _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If
        ' Unlike Save, no field validation runs here, so the codes currently in the boxes are sent
        ' as they are and are not trimmed.
        If MsgBox("Deseja Excluir o Registro? Os registros relacionados serão excluídos...", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        RFDINV = New RFDINV(ConnectionStringSPED)

        If Tabela = "Departamento" Then
            RFDINV.Codigo = txtCodigoDepartamento.Text
            Dim ExcluirParam = RFDINV.ExcluirRegistroDepartamento
            If ExcluirParam = False Then
                MsgBox("Exclusão não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
            End If
        ElseIf Tabela = "Setor" Then
            RFDINV.Codigo = txtCodigoSetor.Text
            Dim ExcluirParam = RFDINV.ExcluirRegistroSetor
            If ExcluirParam = False Then
                MsgBox("Exclusão não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
            End If
        ElseIf Tabela = "Familia" Then
            RFDINV.Codigo = txtCodigoFamilia.Text
            Dim ExcluirParam = RFDINV.ExcluirRegistroFamilia
            If ExcluirParam = False Then
                MsgBox("Exclusão não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
            End If
        ElseIf Tabela = "Grupo" Then
            RFDINV.Codigo = txtCodigoGrupo.Text
            Dim ExcluirParam = RFDINV.ExcluirRegistroGrupo
            If ExcluirParam = False Then
                MsgBox("Exclusão não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
            End If
        ElseIf Tabela = "SubGrupo" Then
            ' Deleting a subgroup needs both the group code and the subgroup code.
            RFDINV.CodigoGrupo = txtCodigoGrupo.Text
            RFDINV.Codigo = txtCodigoSubGrupo.Text
            Dim ExcluirParam = RFDINV.ExcluirRegistroSubGrupo
            If ExcluirParam = False Then
                MsgBox("Exclusão não efetuada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
            End If
        End If

        ' The grid is reloaded even when the delete reported failure.
        btnRefresh_Click(sender, e)

    End Sub

    ''' ---------------------------------------------------------------------------------
    ''' <summary>
    ''' Atualizar Grid dos Registros
    ''' </summary>
    ''' ---------------------------------------------------------------------------------
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' This is the only handler that tells the user to choose a table first.
        If Tabela.Length = 0 Then
            MsgBox("Clique para Editar Alguma Tabela", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        ' The active table's fields are emptied before its grid is reloaded.
        LimpaTela(Tabela)

        Dim RFDINV As New RFDINV(ConnectionStringSPED)

        ' Formatting runs only when rows came back, so an empty grid keeps its default layout.
        If Tabela = "Departamento" Then
            RFDINV.PopulaGridDepartamento(dgvDepartamento)
            If dgvDepartamento.RowCount > 0 Then
                FormataDataGridView(dgvDepartamento)
            End If
        ElseIf Tabela = "Setor" Then
            RFDINV.PopulaGridSetor(dgvSetor)
            If dgvSetor.RowCount > 0 Then
                FormataDataGridView(dgvSetor)
            End If
        ElseIf Tabela = "Familia" Then
            RFDINV.PopulaGridFamilia(dgvFamilia)
            If dgvFamilia.RowCount > 0 Then
                FormataDataGridView(dgvFamilia)
            End If
        ElseIf Tabela = "Grupo" Then
            RFDINV.PopulaGridGrupo(dgvGrupo)
            If dgvGrupo.RowCount > 0 Then
                FormataDataGridView(dgvGrupo)
            End If
        ElseIf Tabela = "SubGrupo" Then
            ' While inserting a subgroup, the group grid is reloaded first. The nested refresh
            ' runs with Tabela set to "Grupo", so it does not come back into this branch; it
            ' clears the group fields, which are put back so the subgroup grid keeps its group.
            If Acao = "I" Then
                Dim CodigoGrupo As String = txtCodigoGrupo.Text
                Dim DescricaoGrupo As String = txtDescricaoGrupo.Text
                DefineControlesAcionados(btnGrupo, e)
                btnRefresh_Click(sender, e)
                DefineControlesAcionados(btnSubGrupo, e)
                txtCodigoGrupo.Text = CodigoGrupo
                txtDescricaoGrupo.Text = DescricaoGrupo

                panGrupo.Enabled = False
                lblGrupo.Text = ""
            End If

            ' The subgroup grid is filtered by the trimmed group code in txtCodigoGrupo.
            RFDINV.CodigoGrupo = txtCodigoGrupo.Text.Trim
            RFDINV.PopulaGridSubGrupo(dgvSubGrupo)
            If dgvSubGrupo.RowCount > 0 Then
                FormataDataGridView(dgvSubGrupo)
            Else
                ' An empty subgroup list puts the form straight into insert mode. The nested
                ' refresh inside btnNovo_Click runs with Tabela set to Grupo, so it does not loop
                ' back here.
                btnNovo_Click(sender, e)
            End If
        End If
    End Sub

    ''' ---------------------------------------------------------------------------------
    ''' <summary>
    ''' Editar Registro em Tela
    ''' </summary>
    ''' ---------------------------------------------------------------------------------
    Private Sub dgvDepartamento_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDepartamento.CellEnter, _
    dgvSetor.CellEnter, dgvFamilia.CellEnter, dgvGrupo.CellEnter, dgvSubGrupo.CellEnter

        ' Header cells report row index -1, and there is no record to load for them.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        ' The table name comes from the grid name after its first three letters: for dgvSubGrupo,
        ' Mid from position 4 gives "SubGrupo". Only Grupo and SubGrupo are switched to here,
        ' because DefineControlesAcionados empties the other three grids whenever a table button
        ' is chosen.
        If Mid(sender.Name, 4) <> Tabela Then
            If Mid(sender.Name, 4) = "Grupo" Then
                DefineControlesAcionados(btnGrupo, e)
                lblGrupo.Text = "editando..."
                lblSubGrupo.Text = ""
            ElseIf Mid(sender.Name, 4) = "SubGrupo" Then
                DefineControlesAcionados(btnSubGrupo, e)
                lblGrupo.Text = ""
                lblSubGrupo.Text = "editando..."
            End If

        End If

        ' Entering any row puts the form in alter mode.
        Acao = "A"

        Dim RFDINV As New RFDINV(ConnectionStringSPED)

        ' The active table's fields are cleared before the chosen record is copied in.
        LimpaTela(Tabela)

        If Tabela = "Departamento" Then
            panDepartamento.Enabled = True
            lblDepartamento.Text = "editando..."
            txtDescricaoDepartamento.Focus()
            ' The code is read from the grid column that shares the table's name, here
            ' "Departamento"; the other tables follow the same pattern, so the column names
            ' produced by the populate calls must match.
            RFDINV.Codigo = dgvDepartamento.Rows(e.RowIndex).Cells("Departamento").Value.ToString
            ' When the lookup returns False, the fields stay cleared and the key is neither locked
            ' nor is Delete enabled.
            If Not RFDINV.SelectRegistroDepartamento Then
                Exit Sub
            End If
            txtCodigoDepartamento.Text = RFDINV.Codigo
            txtDescricaoDepartamento.Text = RFDINV.Descricao
        ElseIf Tabela = "Setor" Then
            panSetor.Enabled = True
            lblSetor.Text = "editando..."
            txtDescricaoSetor.Focus()
            RFDINV.Codigo = dgvSetor.Rows(e.RowIndex).Cells("Setor").Value.ToString
            If Not RFDINV.SelectRegistroSetor Then
                Exit Sub
            End If
            txtCodigoSetor.Text = RFDINV.Codigo
            txtDescricaoSetor.Text = RFDINV.Descricao
        ElseIf Tabela = "Familia" Then
            panFamilia.Enabled = True
            lblFamilia.Text = "editando..."
            txtDescricaoFamilia.Focus()
            RFDINV.Codigo = dgvFamilia.Rows(e.RowIndex).Cells("Familia").Value.ToString
            If Not RFDINV.SelectRegistroFamilia Then
                Exit Sub
            End If
            txtCodigoFamilia.Text = RFDINV.Codigo
            txtDescricaoFamilia.Text = RFDINV.Descricao
        ElseIf Tabela = "Grupo" Then
            panGrupo.Enabled = True
            lblGrupo.Text = "editando..."
            txtDescricaoGrupo.Focus()
            RFDINV.Codigo = dgvGrupo.Rows(e.RowIndex).Cells("Grupo").Value.ToString
            If Not RFDINV.SelectRegistroGrupo Then
                Exit Sub
            End If
            txtCodigoGrupo.Text = RFDINV.Codigo
            txtDescricaoGrupo.Text = RFDINV.Descricao
            ' After a group is loaded, its subgroups are shown by switching Tabela to SubGrupo and
            ' refreshing; Acao is "A" at this point, so that refresh does not reload the group
            ' grid.
            Dim EstaAtualizandoGridSubGrupo As Boolean = False
            If Not EstaAtualizandoGridSubGrupo Then
                lblGrupo.Text = ""
                lblSubGrupo.Text = "editando..."
                DefineControlesAcionados(btnSubGrupo, e)
                ' If the group has no subgroups, this refresh enters subgroup insert mode through
                ' btnNovo_Click, which sets Acao to "I".
                btnRefresh_Click(sender, e)
                EstaAtualizandoGridSubGrupo = True
                ' Switching back to Grupo keeps the group fields. Acao is set to "A" again because
                ' the nested refresh may have changed it, so that a save alters the group.
                DefineControlesAcionados(btnGrupo, e)
                Acao = "A"
                panGrupo.Enabled = True
                lblGrupo.Text = "editando..."
                lblSubGrupo.Text = ""
                txtDescricaoGrupo.Focus()
            End If
        ElseIf Tabela = "SubGrupo" Then
            panSubGrupo.Enabled = True
            lblSubGrupo.Text = "editando..."
            txtDescricaoSubGrupo.Focus()
            ' The group is read from the selected row of dgvGrupo, not from txtCodigoGrupo; with
            ' no group row selected nothing is loaded.
            If dgvGrupo.SelectedRows.Count = 0 Then
                Exit Sub
            End If
            RFDINV.CodigoGrupo = dgvGrupo.SelectedRows(0).Cells("Grupo").Value.ToString
            RFDINV.Codigo = dgvSubGrupo.Rows(e.RowIndex).Cells("SubGrupo").Value.ToString
            If Not RFDINV.SelectRegistroSubGrupo Then
                Exit Sub
            End If
            txtCodigoSubGrupo.Text = RFDINV.Codigo
            txtDescricaoSubGrupo.Text = RFDINV.Descricao
        End If

        ' Delete is enabled only after a record has loaded, and the key is locked so that alter
        ' mode cannot change the code.
        btnExcluir.Enabled = True
        HabilitaCamposChave(Tabela, False)

    End Sub

    ''' ---------------------------------------------------------------------------------
    ''' <summary>
    ''' Formata Dados do Grid
    ''' </summary>
    ''' ---------------------------------------------------------------------------------
    Private Sub FormataDataGridView(ByVal dgv As Object)

        ' Ajusta tamanhos das colunas
        For I As Integer = 0 To dgv.ColumnCount - 1
            ' dgv is typed Object, so these members are resolved at run time; Fill makes every
            ' column share the grid width.
            dgv.Columns(I).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Next I

        ' Null cells show as empty text, and cell text is not wrapped.
        dgv.DefaultCellStyle.NullValue = ""
        dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' Altera a propriedade de alguns Columns e Rows e trata o alternateRow
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToResizeColumns = True
        dgv.AllowUserToResizeRows = False

        ' Alternate rows get a fixed RGB background.
        Dim StyleAlternateRow As New DataGridViewCellStyle
        StyleAlternateRow.BackColor = Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        dgv.AlternatingRowsDefaultCellStyle = StyleAlternateRow
        ' One full row is selected at a time and cells cannot be edited, which lets the subgroup
        ' code read the group from SelectedRows(0).
        dgv.MultiSelect = False
        dgv.ReadOnly = True
        dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgv.RowHeadersVisible = False

    End Sub

    ''' ---------------------------------------------------------------------------------
    ''' <summary>
    ''' Verificar Consistências
    ''' </summary>
    ''' ---------------------------------------------------------------------------------
    Private Function Consistencias(ByVal Tabela As String) As Boolean

        ' The result starts as False, so every Exit Function below reports failure. Only reaching
        ' the end returns True, which also happens for a table name not listed.
        Consistencias = False

        If Tabela = "Departamento" Then
            ' Each check stops at the first empty field after trimming, so "   " counts as empty;
            ' that box turns yellow and receives focus.
            If txtCodigoDepartamento.Text.Trim.Length = 0 Then
                MsgBox("campo Código da tabela " & Tabela & " é obrigatório", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                txtCodigoDepartamento.BackColor = Color.Yellow
                txtCodigoDepartamento.Focus()
                Exit Function
            End If
            If txtDescricaoDepartamento.Text.Trim.Length = 0 Then
                MsgBox("campo Descricao da tabela " & Tabela & " é obrigatório", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                txtDescricaoDepartamento.BackColor = Color.Yellow
                txtDescricaoDepartamento.Focus()
                Exit Function
            End If
        ElseIf Tabela = "Setor" Then
            If txtCodigoSetor.Text.Trim.Length = 0 Then
                MsgBox("campo Código da tabela " & Tabela & " é obrigatório", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                txtCodigoSetor.BackColor = Color.Yellow
                txtCodigoSetor.Focus()
                Exit Function
            End If
            If txtDescricaoSetor.Text.Trim.Length = 0 Then
                MsgBox("campo Descricao da tabela " & Tabela & " é obrigatório", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                txtDescricaoSetor.BackColor = Color.Yellow
                txtDescricaoSetor.Focus()
                Exit Function
            End If
        ElseIf Tabela = "Familia" Then
            If txtCodigoFamilia.Text.Trim.Length = 0 Then
                MsgBox("campo Código da tabela " & Tabela & " é obrigatório", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                txtCodigoFamilia.BackColor = Color.Yellow
                txtCodigoFamilia.Focus()
                Exit Function
            End If
            If txtDescricaoFamilia.Text.Trim.Length = 0 Then
                MsgBox("campo Descricao da tabela " & Tabela & " é obrigatório", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                txtDescricaoFamilia.BackColor = Color.Yellow
                txtDescricaoFamilia.Focus()
                Exit Function
            End If
        ElseIf Tabela = "Grupo" Then
            If txtCodigoGrupo.Text.Trim.Length = 0 Then
                MsgBox("campo Código da tabela " & Tabela & " é obrigatório", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                txtCodigoGrupo.BackColor = Color.Yellow
                txtCodigoGrupo.Focus()
                Exit Function
            End If
            If txtDescricaoGrupo.Text.Trim.Length = 0 Then
                MsgBox("campo Descricao da tabela " & Tabela & " é obrigatório", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                txtDescricaoGrupo.BackColor = Color.Yellow
                txtDescricaoGrupo.Focus()
                Exit Function
            End If
        ElseIf Tabela = "SubGrupo" Then
            ' A subgroup needs a selected row in the group grid, even though Save takes the group
            ' code from txtCodigoGrupo.
            If dgvGrupo.SelectedRows.Count = 0 Then
                MsgBox("campo Grupo da tabela " & Tabela & " é obrigatório", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                Exit Function
            End If
            If txtCodigoSubGrupo.Text.Trim.Length = 0 Then
                MsgBox("campo Código da tabela " & Tabela & " é obrigatório", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                txtCodigoSubGrupo.BackColor = Color.Yellow
                txtCodigoSubGrupo.Focus()
                Exit Function
            End If
            If txtDescricaoSubGrupo.Text.Trim.Length = 0 Then
                MsgBox("campo Descricao da tabela " & Tabela & " é obrigatório", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                txtDescricaoSubGrupo.BackColor = Color.Yellow
                txtDescricaoSubGrupo.Focus()
                Exit Function
            End If
        End If

        Return True

    End Function

    ''' ---------------------------------------------------------------------------------
    ''' <summary>
    ''' Limpar informaões da Tela
    ''' </summary>
    ''' ---------------------------------------------------------------------------------
    Private Sub LimpaTela(ByVal Tabela)
        ' Tabela has no declared type here, so it arrives as Object and is compared at run time.
        ' Only the two text boxes of the named table are cleared; grids and labels are left alone.
        If Tabela = "Departamento" Then
            txtCodigoDepartamento.Text = ""
            txtDescricaoDepartamento.Text = ""
        ElseIf Tabela = "Setor" Then
            txtCodigoSetor.Text = ""
            txtDescricaoSetor.Text = ""
        ElseIf Tabela = "Familia" Then
            txtCodigoFamilia.Text = ""
            txtDescricaoFamilia.Text = ""
        ElseIf Tabela = "Grupo" Then
            txtCodigoGrupo.Text = ""
            txtDescricaoGrupo.Text = ""
        ElseIf Tabela = "SubGrupo" Then
            txtCodigoSubGrupo.Text = ""
            txtDescricaoSubGrupo.Text = ""
        End If

    End Sub

    ''' ---------------------------------------------------------------------------------
    ''' <summary>
    ''' Habilita os Campos chaves
    ''' </summary>
    ''' ---------------------------------------------------------------------------------
    Private Sub HabilitaCamposChave(ByVal Tabela As String, ByVal Habilita As Boolean)
        ' Only the code box is toggled, and the description box stays editable whenever its panel
        ' is enabled. New passes True; Save and row entry pass False.
        If Tabela = "Departamento" Then
            txtCodigoDepartamento.Enabled = Habilita
        ElseIf Tabela = "Setor" Then
            txtCodigoSetor.Enabled = Habilita
        ElseIf Tabela = "Familia" Then
            txtCodigoFamilia.Enabled = Habilita
        ElseIf Tabela = "Grupo" Then
            txtCodigoGrupo.Enabled = Habilita
        ElseIf Tabela = "SubGrupo" Then
            txtCodigoSubGrupo.Enabled = Habilita
        End If
    End Sub

    ''' ---------------------------------------------------------------------------------
    ''' <summary>
    ''' Define as Chaves de Controle dos Botões Acionados
    ''' </summary>
    ''' ---------------------------------------------------------------------------------
    Private Sub DefineControlesAcionados(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDepartamento.Click, btnSetor.Click, btnFamilia.Click, btnGrupo.Click, _
    btnSubGrupo.Click
        ' The pressed button is shown Flat and the other four Standard, which marks the active
        ' table. The sender must be a Button, since CType would throw otherwise.
        btnDepartamento.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        btnSetor.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        btnFamilia.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        btnGrupo.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        btnSubGrupo.FlatStyle = System.Windows.Forms.FlatStyle.Standard

        CType(sender, Button).FlatStyle = System.Windows.Forms.FlatStyle.Flat

        ' The first three tables are reset every time, including their grid columns, so a later
        ' refresh refills only the chosen one.
        panDepartamento.Enabled = False
        txtCodigoDepartamento.Text = ""
        txtDescricaoDepartamento.Text = ""
        lblDepartamento.Text = ""
        dgvDepartamento.Columns.Clear()

        panSetor.Enabled = False
        txtCodigoSetor.Text = ""
        txtDescricaoSetor.Text = ""
        lblSetor.Text = ""
        dgvSetor.Columns.Clear()

        panFamilia.Enabled = False
        txtCodigoFamilia.Text = ""
        txtDescricaoFamilia.Text = ""
        lblFamilia.Text = ""
        dgvFamilia.Columns.Clear()

        ' Grupo and SubGrupo are cleared only when one of the first three tables is chosen.
        ' Switching between Grupo and SubGrupo keeps both grids and their fields, and the nested
        ' refreshes in New, Refresh and row entry depend on this.
        Select Case CType(sender, Button).Name
            Case "btnDepartamento",
                "btnSetor",
                "btnFamilia"
                ' limpar Grupo e Sub Grupo
                panGrupo.Enabled = False
                txtCodigoGrupo.Text = ""
                txtDescricaoGrupo.Text = ""
                lblGrupo.Text = ""
                dgvGrupo.Columns.Clear()

                panSubGrupo.Enabled = False
                txtCodigoSubGrupo.Text = ""
                txtDescricaoSubGrupo.Text = ""
                lblSubGrupo.Text = ""
                dgvSubGrupo.Columns.Clear()
        End Select

        'seta a tabela selecionada

        If CType(sender, Button).Name = "btnDepartamento" Then
            Tabela = "Departamento"
        ElseIf CType(sender, Button).Name = "btnSetor" Then
            Tabela = "Setor"
        ElseIf CType(sender, Button).Name = "btnFamilia" Then
            Tabela = "Familia"
        ElseIf CType(sender, Button).Name = "btnGrupo" Then
            Tabela = "Grupo"
        ElseIf CType(sender, Button).Name = "btnSubGrupo" Then
            Tabela = "SubGrupo"
        End If

    End Sub

End Class

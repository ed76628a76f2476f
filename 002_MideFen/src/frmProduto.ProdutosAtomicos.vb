' Filters the product's protocol grid, opens the NFC-e CEST divergence dialog, and maintains the
' atomic items (register 0221) of the product shown in txtProduto. Atomic items live in
' dtgProdutosAtomicos. The include button adds a blank row, either to the bound DataSet table or
' to an unbound grid built by CriaColunasDataGridProdutosAtomicos. CellValidating enforces
' uniqueness and quantity rules while the user edits. The delete button removes the selected rows
' from the ProdutosAtomicos table through OleDb and stamps the product's DataCadastramento. Both
' maintenance buttons refuse to work when EstaServidorHistorico is "S".
Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel
Imports System.Data
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.IO.File
Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves the checkbox and both UF combos, so any filter change rebuilds the
    ''' protocol grid from the current UF filters and the completed-validity flag.
    ''' </summary>
    Private Sub cmbFiltroUFDestino_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkVigenciaConcluidaProtocolo.CheckedChanged, cmbFiltroUFDestino.SelectedIndexChanged, cmbFiltroUFOrigem.SelectedIndexChanged
        ' A new Produtos object is built on each call from the three connection strings held by
        ' the form, so no state carries over between refreshes.
        Dim Produto As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        With Produto
            .PopularGridProtocolo(DataGridView3, UF, ProdutoReferencialSPED, IndAtiv, ChkVigenciaConcluidaProtocolo.Checked, cmbFiltroUFOrigem.Text, cmbFiltroUFDestino.Text)
        End With
        ' Formatting runs after PopularGridProtocolo because the grid's columns are set by that
        ' population step.
        Call FormataGridProtocolos()
    End Sub

#Region "0855 - DIVERGENCIAS CEST PRODUTO X NFC"

    Private Sub btnDivergenciaCESTProdNFC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDivergenciaCESTProdNFC.Click
        Try
            ' The permission check receives the clicked button as sender together with the user's
            ' profile; a False result or any exception aborts before the dialog is built.
            Dim Seguranca As New MideFen.Seguranca(MySettingsUsuarioLogin)
            If Not Seguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", vbExclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "MENSAGEM")
            Exit Sub
        End Try

        ' The divergence form's flags select its mode: CEST and SAT are off, NFC is on and dgvCEST
        ' is hidden, so it compares the product register against NFC-e data.
        Dim frm As New frmRFDDivergenciasNCM
        frm.Text = "CESTs Divergentes Cadastro x NFC-e -    (" & Me.CaixaEntrada & ")"
        frm.CaixaEntrada = Me.CaixaEntrada
        frm.NomeCaixaEntrada = NomeCaixaEntrada
        frm.ConnectionStringSPED = ConnectionStringSPED
        frm.MySettingsConnectionStringMYGASGER = Me.MySettingsConnectionStringMYGASGER
        frm.MySettingsConnectionStringCENTRALIZADOR = Me.MySettingsConnectionStringCENTRALIZADOR
        frm.MySettingsIDCentralizador = Me.MySettingsIDCentralizador
        frm.MySettingsUsuarioLogin = Me.MySettingsUsuarioLogin
        frm.MySettingsEstaServidorHistorico = Me.EstaServidorHistorico
        frm.CEST = False
        frm.dgvCEST.Visible = False
        frm.SAT = False
        frm.NFC = True
        frm.UF = Me.UF
        frm.IndAtiv = Me.IndAtiv

        ' The wait cursor is set and DoEvents lets it repaint before the modal dialog blocks this
        ' form's message handling.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        frm.ShowDialog()
    End Sub

#End Region

#Region "0221 - PRODUTOS ATOMICOS"

    Private Sub btnExcluirProdutosAtomicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluirProdutoAtomico.Click

        Dim cnnSPED As OleDbConnection = Nothing
        Try
            'Determinar se os registros de origem foram de fato selecionados
            If dtgProdutosAtomicos.SelectedRows.Count = 0 Then
                Exit Sub
            End If
            If EstaServidorHistorico = "S" Then
                MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

            ' vbDefaultButton2 makes No the default answer, so pressing Enter cancels the
            ' deletion.
            If MsgBox("Deseja realmente Excluir os registros selecionados?", vbQuestion + vbYesNo + vbDefaultButton2, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If

            cnnSPED = New OleDbConnection
            Dim cmdSPED As New OleDbCommand
            Dim sql As String = ""

            cnnSPED.ConnectionString = ConnectionStringSPED
            cmdSPED.Connection = cnnSPED

            If cnnSPED.State = ConnectionState.Closed Then
                cnnSPED.Open()
            End If

            ' Each selected row with a non-empty code produces two statements: a delete of that
            ' (product, code) pair, then a DataCadastramento update set to the server time. No
            ' transaction wraps the loop, so rows deleted before an exception stay deleted.
            For Each row As DataGridViewRow In dtgProdutosAtomicos.SelectedRows
                If Not row.IsNewRow Then
                    Dim CODITEMATOMICO As String
                    CODITEMATOMICO = row.Cells("COD_ITEM_ATOMICO").Value.ToString.Trim

                    ' A row with an empty code, such as a blank row just added by the include
                    ' button, is only removed from the grid.
                    If CODITEMATOMICO.Length > 0 Then
                        sql = "DELETE FROM ProdutosAtomicos"
                        sql += " WHERE Produto = ?"
                        sql += " AND COD_ITEM_ATOMICO = ?"
                        cmdSPED.CommandText = sql
                        ' OleDb binds ? placeholders by position, so parameters are cleared for
                        ' each statement and added in the order of the placeholders; their names
                        ' are ignored.
                        cmdSPED.Parameters.Clear()
                        cmdSPED.Parameters.AddWithValue("@Produto", txtProduto.Text.Trim)
                        cmdSPED.Parameters.AddWithValue("@COD_ITEM_ATOMICO", row.Cells("COD_ITEM_ATOMICO").Value.ToString.Trim)
                        cmdSPED.ExecuteNonQuery()

                        sql = "Update Produtos "
                        sql += " Set DataCadastramento = Getdate()"
                        sql += " Where Produto = ?"
                        cmdSPED.CommandText = sql
                        cmdSPED.Parameters.Clear()
                        cmdSPED.Parameters.AddWithValue("@Produto", txtProduto.Text.Trim)
                        cmdSPED.ExecuteNonQuery()

                    End If
                End If

                ' The row leaves the grid whether or not a database delete ran for it.
                dtgProdutosAtomicos.Rows.RemoveAt(row.Index)
            Next

            MsgBox("Registo(s) Excluidos com Sucesso!", vbInformation, "MENSAGEM")

            If cnnSPED.State = ConnectionState.Open Then
                cnnSPED.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            ' Dispose in Finally releases the connection on success, on error and on every early
            ' Exit Sub inside the Try.
            If cnnSPED IsNot Nothing Then
                cnnSPED.Dispose()
            End If
        End Try
    End Sub

    Private Sub btnIncluirProdutosAtomicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncluirProdutosAtomicos.Click

        ' The guards run in order: historical database, maintenance locked for this inbox, Tipo
        ' Item empty, then Tipo Item other than "00"; the first one that fails stops the
        ' inclusion.
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbCrLf & _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If
        If cmbTipoItem.Text.Trim.Length = 0 Then
            MsgBox("Atenção! Para verificarmos se este registro pode ser informado para o Produto, informe o Tipo do Item primeiro!", MsgBoxStyle.Exclamation, "MENSAGEM")
            ' SelectTab brings tabProduto into view so the user can fill in the missing Tipo Item.
            cmbUFOrigemProtocolo.SelectTab(tabProduto)
            Exit Sub
        End If

        If cmbTipoItem.SelectedValue.ToString <> "00" Then
            MsgBox("O Tipo Item deste produto dispensa o Preenchimento do Registro 0221. Registro Obrigatório somente para Tipo Item 00- Mercadoria para Revenda.", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If


        ' Columns are created only when the grid has never been loaded or built, which leaves it
        ' unbound.
        If dtgProdutosAtomicos.Columns.Count = 0 Then
            CriaColunasDataGridProdutosAtomicos()
        End If

        'ordem do array: 0 Produto, 1 Código Item Atômico, 2 QTD_CONTIDA
        Dim valor(2) As String
        Dim ds As DataSet
        valor(0) = txtProduto.Text.Trim
        valor(1) = ""
        ' Assigning 0 to a String element stores "0". The new row therefore starts with a quantity
        ' that the validator rejects once the cell is edited.
        valor(2) = 0
        ' A bound grid rejects direct row insertion, so the row goes into the DataSet's
        ' ProdutosAtomicos table when a DataSource exists. Otherwise it is added straight to the
        ' grid built above.
        If dtgProdutosAtomicos.DataSource IsNot Nothing Then
            ds = dtgProdutosAtomicos.DataSource
            ds.Tables("ProdutosAtomicos").Rows.Add(valor)
        Else
            dtgProdutosAtomicos.Rows.Add(valor)
        End If

        FormataDataGridProdutosAtomicos()

    End Sub

    Private Sub dtgProdutosAtomicos_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dtgProdutosAtomicos.CellValidating

        ' Checks run only when the cell was actually edited, so tabbing through a cell without
        ' editing it skips validation.
        If Not dtgProdutosAtomicos.IsCurrentCellInEditMode Then
            Exit Sub
        End If

        'analisa qual coluna está em edição
        Dim nomeColuna As String
        nomeColuna = dtgProdutosAtomicos.Columns(e.ColumnIndex).Name

        If nomeColuna = "COD_ITEM_ATOMICO" Then
            Dim codigo As String
            Const cnsColuna As String = "COD_ITEM_ATOMICO"

            ' The typed code is upper-cased before it is compared with the stored values of the
            ' other rows, which were upper-cased when accepted. For example, typing "abc" in row 2
            ' while row 0 holds "ABC" is flagged as a duplicate.
            codigo = e.FormattedValue.ToString.Trim.ToUpper

            If e.FormattedValue.ToString.Trim.Length > 0 Then
                Dim byJaVarreuGridEIdentificouDuplicidade As Boolean = False
                For linha As Integer = 0 To dtgProdutosAtomicos.Rows.Count - 1
                    If linha <> e.RowIndex Then
                        If codigo = dtgProdutosAtomicos.Rows(linha).Cells(cnsColuna).Value Then
                            byJaVarreuGridEIdentificouDuplicidade = True
                            Exit For
                        End If
                    End If
                Next
                If byJaVarreuGridEIdentificouDuplicidade Then
                    dtgProdutosAtomicos.Rows(e.RowIndex).ErrorText = "Código Item Atômico já informado na grade"
                    e.Cancel = True
                    GoTo ValidacaoConcluida
                End If
            Else
                dtgProdutosAtomicos.Rows(e.RowIndex).ErrorText = "Código Item Atômico não informado"
                e.Cancel = True
                GoTo ValidacaoConcluida
            End If
            'transforma primeiro para maiusculo
            dtgProdutosAtomicos.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim.ToUpper
        End If

        If nomeColuna = "QTD_CONTIDA" Then
            ' Commas become periods before Funcoes.MyVal parses the text, so "2,5" and "2.5" are
            ' treated alike; any value below 1, including 0 or empty text, cancels the edit.
            If Funcoes.MyVal(e.FormattedValue.ToString.Replace(",", ".")) < 1 Then
                dtgProdutosAtomicos.Rows(e.RowIndex).ErrorText = "A Quantidade Contida informada deve ser maior ou igual a 1"
                e.Cancel = True
            Else
                ' An item that lists the product itself as its atomic item must contain exactly 1.
                ' For product "P1" with code "P1", a quantity of 2 is rejected.
                If dtgProdutosAtomicos.Rows(e.RowIndex).Cells("COD_ITEM_ATOMICO").Value.ToString = txtProduto.Text.Trim Then
                    If Funcoes.MyVal(e.FormattedValue.ToString.Replace(",", ".")) <> 1 Then
                        dtgProdutosAtomicos.Rows(e.RowIndex).ErrorText = "A Quantidade Contida informada deve ser igual a 1 quando o Código do Item Atômico for igual ao Código do Produto Principal"
                        e.Cancel = True
                        GoTo ValidacaoConcluida
                    End If
                End If

                ' The quantity is stored as text with six decimals, so 2.5 becomes 2.500000,
                ' written with the current culture's decimal separator.
                dtgProdutosAtomicos.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Funcoes.MyVal(e.FormattedValue.ToString.Replace(",", ".")), "########0.000000")
            End If

        End If

' Cancelled edits show the row's error in a message box and then clear ErrorText, so no error icon
' stays on the row. RefreshEdit reloads the editor so the upper-cased or reformatted value is
' displayed.
ValidacaoConcluida:
        If dtgProdutosAtomicos.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
            If e.Cancel Then
                MsgBox(dtgProdutosAtomicos.Rows(e.RowIndex).ErrorText, vbInformation, "MENSAGEM")
                dtgProdutosAtomicos.Rows(e.RowIndex).ErrorText = String.Empty
            End If
        End If
        dtgProdutosAtomicos.RefreshEdit()
    End Sub

    Private Sub FormataDataGridProdutosAtomicos()
        ' Without columns there is nothing to format, so the method can be called safely before
        ' the grid is loaded.
        If dtgProdutosAtomicos.Columns.Count = 0 Then
            Exit Sub
        End If
        ' Produto is hidden because every row belongs to the product in txtProduto.
        dtgProdutosAtomicos.Columns("Produto").Visible = False
        dtgProdutosAtomicos.Columns("COD_ITEM_ATOMICO").HeaderText = "Código Item Atômico"
        dtgProdutosAtomicos.Columns("COD_ITEM_ATOMICO").Width = 430
        dtgProdutosAtomicos.Columns("COD_ITEM_ATOMICO").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgProdutosAtomicos.Columns("COD_ITEM_ATOMICO").DefaultCellStyle.Format = ""
        dtgProdutosAtomicos.Columns("COD_ITEM_ATOMICO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgProdutosAtomicos.Columns("COD_ITEM_ATOMICO").ReadOnly = False

        dtgProdutosAtomicos.Columns("QTD_CONTIDA").HeaderText = "Quantidade Itens Atômicos"
        dtgProdutosAtomicos.Columns("QTD_CONTIDA").Width = 200
        dtgProdutosAtomicos.Columns("QTD_CONTIDA").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgProdutosAtomicos.Columns("QTD_CONTIDA").DefaultCellStyle.Format = ""
        dtgProdutosAtomicos.Columns("QTD_CONTIDA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgProdutosAtomicos.Columns("QTD_CONTIDA").ReadOnly = False

        dtgProdutosAtomicos.DefaultCellStyle.NullValue = ""
        dtgProdutosAtomicos.DefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' User-added and user-deleted rows are disabled, so rows enter and leave only through the
        ' include and delete buttons.
        dtgProdutosAtomicos.AllowUserToAddRows = False
        dtgProdutosAtomicos.AllowUserToDeleteRows = False
        dtgProdutosAtomicos.AllowUserToResizeColumns = True

        dtgProdutosAtomicos.AllowUserToResizeRows = False

        Dim alternatingCellStyle As New DataGridViewCellStyle()
        alternatingCellStyle.BackColor = Color.FromArgb(216, 228, 248)
        Me.dtgProdutosAtomicos.AlternatingRowsDefaultCellStyle = alternatingCellStyle
        dtgProdutosAtomicos.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dtgProdutosAtomicos.RowHeadersVisible = True
    End Sub

    Private Sub CriaColunasDataGridProdutosAtomicos()
        ' The DataSource is cleared first because a bound grid does not allow its rows or columns
        ' to be cleared.
        dtgProdutosAtomicos.DataSource = Nothing
        dtgProdutosAtomicos.Rows.Clear()
        dtgProdutosAtomicos.Columns.Clear()
        dtgProdutosAtomicos.Columns.Add("Produto", "Produto")
        ' DataPropertyName matches the column names of the ProdutosAtomicos table, so these
        ' columns line up if a table with those names is bound later.
        dtgProdutosAtomicos.Columns("Produto").DataPropertyName = "Produto"

        dtgProdutosAtomicos.Columns.Add("COD_ITEM_ATOMICO", "Código Item Atômico")
        dtgProdutosAtomicos.Columns("COD_ITEM_ATOMICO").DataPropertyName = "COD_ITEM_ATOMICO"

        dtgProdutosAtomicos.Columns.Add("QTD_CONTIDA", "Quantidade Itens Atômicos")
        dtgProdutosAtomicos.Columns("QTD_CONTIDA").DataPropertyName = "QTD_CONTIDA"

    End Sub

#End Region

End Class

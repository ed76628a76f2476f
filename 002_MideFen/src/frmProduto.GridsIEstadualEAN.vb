' Validates and normalizes cell edits in two grids of the product form, and adds or removes rows
' in them. In the grid dtgIEstadual, tax-related cells are checked or reformatted before commit,
' and in the grid dtgEAN, codes are checked against the database and the grid. Both validators
' follow the same pattern: write the cleaned value into the cell, or set the row's ErrorText and
' cancel, then jump to a shared Mensagem block that shows and clears the error and calls
' RefreshEdit. The button handlers share two guards, the historical-database flag and
' ManutencaoProibida, before touching any grid.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    Private Sub dtgIEstadual_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dtgIEstadual.CellValidating

        ' Checks run only while the cell is being edited, so moving through a cell without typing
        ' never triggers validation or normalization.
        If Not dtgIEstadual.IsCurrentCellInEditMode Then
            Exit Sub
        End If
        ' The column name picks the branch below; each If tests a different name, so at most one
        ' branch acts on a given edit.
        Dim Coluna = dtgIEstadual.Columns(e.ColumnIndex).Name

        If Coluna = "UF" Then
            Dim UF As String
            ' The UF is trimmed and uppercased before it is checked, so " ab " is validated and
            ' compared as "AB".
            UF = e.FormattedValue.ToString().Trim.ToUpper
            If e.FormattedValue.ToString().Trim.Length > 0 Then
                If Not Funcoes.ValidaUF(UF) Then
                    dtgIEstadual.Rows(e.RowIndex).ErrorText = "Digite um UF válido"
                    e.Cancel = True
                    GoTo Mensagem
                End If

                ' Every row but the edited one takes part in the count, and its UF is
                ' compared as stored, so any single match rejects the entry.
                Dim contador As Integer = 0
                For i As Integer = 0 To dtgIEstadual.Rows.Count - 1
                    If UF = dtgIEstadual.Rows(i).Cells("UF").Value And e.RowIndex <> i Then
                        contador = contador + 1
                    End If
                Next

                If contador > 0 Then
                    dtgIEstadual.Rows(e.RowIndex).ErrorText = "UF já se encontra na grade"
                    e.Cancel = True
                    GoTo Mensagem
                End If
            End If

            ' Reached only when the UF is empty or passed both checks; the normalized text is
            ' written into the cell, and RefreshEdit at the end makes the editor show it.
            dtgIEstadual.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim.ToUpper
        End If

        Dim Data As String = ""
        If Coluna = "VigenciaInicio" Or Coluna = "VigenciaFinal" Then
            If e.FormattedValue.ToString().Trim.Length > 0 Then
                Data = e.FormattedValue.ToString().Trim
                If IsDate(Data) Then
                    dtgIEstadual.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Data
                Else
                    ' For input that is not already a date, the first eight characters are read as
                    ' day, month and year. For example, "01022020" becomes "01/02/2020" and is
                    ' stored if IsDate accepts it. If neither form parses, nothing is written and
                    ' the edit is not cancelled.
                    Data = Mid(e.FormattedValue.ToString.Trim, 1, 2) & "/" & Mid(e.FormattedValue.ToString.Trim, 3, 2) & "/" & Mid(e.FormattedValue.ToString.Trim, 5, 4)
                    If IsDate(Data) Then
                        dtgIEstadual.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Data
                    End If
                End If
            End If
        End If

        If Coluna = "CST" Then

            ' An empty CST is rejected here, so the length test on the next line only ever sees
            ' non-empty text.
            If String.IsNullOrEmpty(e.FormattedValue.ToString.Trim) Then
                dtgIEstadual.Rows(e.RowIndex).ErrorText = "CST Obrigatório"
                e.Cancel = True
                GoTo Mensagem
            End If

            If e.FormattedValue.ToString().Trim.Length > 0 Then
                ' The CST must pass Funcoes.ValidaSituacaoTributaria for "ICMS"; only the trimmed
                ' text is stored.
                If Not Funcoes.ValidaSituacaoTributaria("ICMS", e.FormattedValue.ToString().Trim) Then
                    dtgIEstadual.Rows(e.RowIndex).ErrorText = "Digite um CST válido"
                    e.Cancel = True
                    GoTo Mensagem
                End If
                dtgIEstadual.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim
            End If
        End If

        ' Unlike the main CST, these two columns may be left empty; only a non-empty value is
        ' validated against the "ICMS" rule.
        If Coluna = "CSTInd" Or Coluna = "CSTVar" Then
            Dim CST As Boolean
            If e.FormattedValue.ToString().Trim.Length > 0 Then
                CST = False

                If Not Funcoes.ValidaSituacaoTributaria("ICMS", e.FormattedValue.ToString().Trim) Then
                    dtgIEstadual.Rows(e.RowIndex).ErrorText = "Digite um CST válido"
                    e.Cancel = True
                    GoTo Mensagem
                End If
                dtgIEstadual.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim
            End If
        End If

        If Coluna = "LeiICMSOpetInt" Then
            ' The 30-character limit is measured after trimming, and the stored value is the
            ' trimmed text; the next two law columns apply the same rule.
            If e.FormattedValue.ToString().Trim.Length > 30 Then
                dtgIEstadual.Rows(e.RowIndex).ErrorText = "Limite maximo do campo Lei 30 caracteres"
                e.Cancel = True
                GoTo Mensagem
            Else
                dtgIEstadual.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim
            End If
        End If

        If Coluna = "LeiICMSConfaz" Then
            If e.FormattedValue.ToString().Trim.Length > 30 Then
                dtgIEstadual.Rows(e.RowIndex).ErrorText = "Limite maximo do campo Lei 30 caracteres"
                e.Cancel = True
                GoTo Mensagem
            Else
                dtgIEstadual.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim
            End If
        End If

        If Coluna = "SaidaLeiICMS" Then
            If e.FormattedValue.ToString().Trim.Length > 30 Then
                dtgIEstadual.Rows(e.RowIndex).ErrorText = "Limite maximo do campo Lei 30 caracteres"
                e.Cancel = True
                GoTo Mensagem
            Else
                dtgIEstadual.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim
            End If
        End If

        If Coluna = "SaidaCST" Then
            ' SaidaCST is stored trimmed without any validation.
            dtgIEstadual.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim
        End If


        ' Every listed numeric column is normalized the same way: commas become dots before
        ' Funcoes.MyVal converts the text, and the result is written with exactly two decimals.
        ' For example, "12,5" is handed over as "12.5". Format uses the current culture's decimal
        ' separator for the output. Empty input also goes through this conversion.
        If Coluna = "ICMSAliqOpeInt" Or Coluna = "ICMSReducOpeInt" Or Coluna = "ICMSAliqFinalOpeInt" Or _
           Coluna = "IVAOpeInt" Or Coluna = "ICMSValorPautaOpeInt" Or Coluna = "ICMSAliqConfaz" Or _
           Coluna = "IVAConfaz" Or Coluna = "SaidaICMSAliq" Or Coluna = "SaidaICMSAliqReducao" Or _
           Coluna = "SaidaICMSAliqECF" Or Coluna = "IVAAjustado" Or Coluna = "ICMSAliqEfetiva" Then
            dtgIEstadual.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Funcoes.MyVal(e.FormattedValue.ToString.Replace(",", ".")), "########0.00")
        End If

        If Coluna = "flagFEEF" Then
            If (e.FormattedValue.ToString.Trim.Length <> 0) Then
                ' An entry whose converted value exceeds 1 is refused first. Any other entry must
                ' then be S or N in either case, and it is stored uppercased, so "s" becomes "S".
                If (Funcoes.MyVal(e.FormattedValue.ToString.Trim) > 1) Then
                    dtgIEstadual.Rows(e.RowIndex).ErrorText = "Preencher o campo com 'S' ou 'N'."
                    e.Cancel = True
                    GoTo Mensagem
                ElseIf (e.FormattedValue.ToString.Trim.ToUpper() <> "N") And (e.FormattedValue.ToString.Trim.ToUpper() <> "S") Then
                    dtgIEstadual.Rows(e.RowIndex).ErrorText = "Preencher o campo com 'S' ou 'N'."
                    e.Cancel = True
                    GoTo Mensagem
                End If
            End If

            ' Also runs for an empty entry, which is stored as an empty string.
            dtgIEstadual.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.ToUpper.Trim
        End If

' Every rejection jumps here. The message box appears only when the edit was cancelled, and
' ErrorText is then cleared so the row does not keep an error marker after the user has been told.
Mensagem:
        If dtgIEstadual.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
            If e.Cancel Then MsgBox(dtgIEstadual.Rows(e.RowIndex).ErrorText, MsgBoxStyle.Information, "MENSAGEM") : dtgIEstadual.Rows(e.RowIndex).ErrorText = String.Empty
        End If

        ' RefreshEdit reloads the editing control from the cell value, so the normalized value
        ' written above replaces the raw typed text.
        dtgIEstadual.RefreshEdit()
    End Sub


    ''' <summary>
    ''' Cancelling the DataError event stops the grid from showing its own error dialog when a value
    ''' cannot be formatted or committed.
    ''' </summary>
    Private Sub dtgIEstadual_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dtgIEstadual.DataError
        Try
            e.Cancel = True
        Catch erro As Exception
            MsgBox(erro.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same handling as the dtgIEstadual grid: conversion errors in the EAN grid are silently
    ''' cancelled.
    ''' </summary>
    Private Sub dtgEAN_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dtgEAN.DataError
        Try
            e.Cancel = True
        Catch erro As Exception
            MsgBox(erro.Message)
        End Try
    End Sub

    Private Sub dtgEAN_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dtgEAN.CellValidating
        ' As with the other grid, only cells in edit mode are validated.
        If Not dtgEAN.IsCurrentCellInEditMode Then
            Exit Sub
        End If
        Dim Coluna As String

        Coluna = dtgEAN.Columns(e.ColumnIndex).Name

        If Coluna = "CB" Then
            Dim msg As String

            If e.FormattedValue.ToString().Trim.Length > 0 Then
                ' Codes longer than 25 characters after trimming are refused before any database
                ' lookup.
                If e.FormattedValue.ToString().Trim.Length > 25 Then
                    dtgEAN.Rows(e.RowIndex).ErrorText = "Código EAN Informado Deve Ter no Máximo 25 Digitos"
                    e.Cancel = True
                    GoTo Mensagem
                End If

                ' A Produtos object is built from the three connection strings.
                ' CBParticipaOutrosProdutos returns a non-empty message when the code is refused
                ' for this product, and that message becomes the row error. This database check
                ' runs before the in-grid duplicate scan.
                Dim Produto As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                msg = Produto.CBParticipaOutrosProdutos(Me.txtProduto.Text, e.FormattedValue.ToString().Trim, VincularCaixaEntradaProdutosCB, Me.CaixaEntrada)

                If msg.Trim.Length > 0 Then
                    dtgEAN.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    GoTo Mensagem
                End If

                ' The edited row is skipped, so keeping a row's own code is accepted. The entry is
                ' compared after trimming.
                For i As Integer = 0 To dtgEAN.Rows.Count - 1
                    If dtgEAN.Rows(i).Cells("CB").Value = e.FormattedValue.ToString().Trim And e.RowIndex <> i Then
                        dtgEAN.Rows(e.RowIndex).ErrorText = "EAN duplicado neste PLU"
                        e.Cancel = True
                        GoTo Mensagem
                    End If
                Next


                ' Only a code that passed the length, database and duplicate checks is stored,
                ' trimmed; an empty entry is left untouched.
                dtgEAN.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim
            End If
            'CB
        ElseIf Coluna = "FatorConvComercial" Then
            If e.FormattedValue.ToString().Trim.Length > 0 Then
                ' A non-numeric factor sets the error and cancels without a GoTo. It still reaches
                ' Mensagem, because that block directly follows this branch.
                If Not (IsNumeric(e.FormattedValue)) Then
                    dtgEAN.Rows(e.RowIndex).ErrorText = "Informe um valor Numerico"
                    e.Cancel = True
                Else
                    dtgEAN.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim
                End If
            End If

        End If

Mensagem:
        If dtgEAN.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
            If e.Cancel Then MsgBox(dtgEAN.Rows(e.RowIndex).ErrorText, MsgBoxStyle.Information, "MENSAGEM") : dtgEAN.Rows(e.RowIndex).ErrorText = String.Empty
        End If
        dtgEAN.RefreshEdit()
    End Sub

    Private Sub btnExcluirEAN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcluirEAN.Click
        ' Maintenance is blocked when the connection is flagged "S" as the historical database.
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' ManutencaoProibida also blocks deletion, and the message names
        ' CaixaEntradaBaseRelacionaProduto as the one inbox where maintenance is allowed.
        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" + CaixaEntradaBaseRelacionaProduto + ") Usada para Referenciar Todas as Demais." + vbNewLine + _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        ' A selected row is required, but the row removed is the one holding the current cell. The
        ' grid's placeholder new row is never removed.
        If dtgEAN.SelectedRows.Count > 0 Then
            If Not dtgEAN.CurrentRow.IsNewRow Then
                If MsgBox("Excluir Linha?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.Yes Then
                    ' Only the grid row is removed here; no database call is made.
                    dtgEAN.Rows.RemoveAt(dtgEAN.CurrentCell.RowIndex)
                End If
            End If
        End If
    End Sub

    Private Sub btnExcluirItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcluirItem.Click
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" + CaixaEntradaBaseRelacionaProduto + ") Usada para Referenciar Todas as Demais." + vbNewLine + _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        If dtgIEstadual.RowCount > 0 Then
            ' Only a row whose VigenciaInicio holds a date can be deleted, so blank or unparsable
            ' rows are ignored without a message.
            If IsDate(Me.dtgIEstadual.CurrentRow.Cells("VigenciaInicio").Value) Then
                If Not dtgIEstadual.CurrentRow.IsNewRow Then
                    If MsgBox("Excluir o Imposto desta Linha ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.Yes Then
                        Dim Row As DataGridViewRow = dtgIEstadual.CurrentRow
                        Dim Produto As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                        Produto.Produto = txtProduto.Text.Trim
                        Produto.Descricao = txtDescricao.Text
                        Try
                            ' The tax row is deleted through Produtos first, and it is taken off
                            ' the grid only if that call returns normally. On failure the grid
                            ' keeps the row and the wrapped exception leaves the click handler.
                            Produto.ExcluirImposto(Row, IndAtiv)
                            dtgIEstadual.Rows.RemoveAt(dtgIEstadual.CurrentCell.RowIndex)
                        Catch ex As Exception
                            Dim Erro As String = ex.Message
                            Throw New Exception("Mensagem do Processamento: " & Erro)
                        End Try
                    End If

                End If
            End If
        End If
    End Sub

    Private Sub btnNovoItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNovoItem.Click
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Dim CaixaEntrada As String = ""

        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" + CaixaEntradaBaseRelacionaProduto + ") Usada para Referenciar Todas as Demais." + vbNewLine + _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If


        ' Without columns the grid has no layout to fill, so no row is added and the formatting
        ' step is skipped too.
        If dtgIEstadual.Columns.Count = 0 Then Exit Sub

        ' Three row templates are chosen in order: the literal referential together with PRD =
        ' "S", then a 106-column grid, then a 104-column grid. If none matches, no row is added,
        ' but the formatting step at the end still runs.
        If ReferencialAnterior = "12345678.999" And PRD = "S" Then
            ' Values fill the columns in order. In this layout the validity dates 01-01-2010 and
            ' 31-12-2050 are the fourth and fifth entries, and "N" follows them; other cells
            ' default to empty, "0,00", "0" or "00".
            Dim NovaLinha() As String = { "", "", "", _
                                          "01-01-2010 00:00:00", _
                                          "31-12-2050 00:00:00", _
                                          "N", "0,00", "",
                                          "0,00", "0,00", _
                                          "0,00", "0,00", _
                                          "0,00", "0,00", _
                                          "0,00", "", "0,00", _
                                          "0,00", "00", "", _
                                          "", "0,00", "0,00", _
                                          "0,00", "0,00", _
                                          "0,00", "0,00", _
                                          "", "0,00", "0,00", _
                                          "00", "", "", _
                                          "0,00", "0,00", _
                                          "0,00", "0,00", _
                                          "0,00", "0,00", _
                                          "", "0,00", "0,00", _
                                          "00", "", "00", _
                                          "0,00", "0,00", _
                                          "", "", "0,00", _
                                          "0,00", "", "00", _
                                          "", "0,00", "0,00", "0,00", "0,00", _
                                          "", "", "", "0,00", _
                                          "0,00", "0,00", "0,00", "0,00", "0,00", _
                                          "0,00", "0,00", "0,00", "0,00", "0,00", _
                                          "0,00", "0,00", "0,00", "0,00", "0,00", _
                                          "", "", "0,00", "0,00", "", "00", "00", _
                                          "0,00", "0,00", "0,00", "0,00", "0,00", _
                                          "", "", "", "", "", _
                                          "0,00", "0,00", "", "0", "0", "0", "0,00", Nothing}

            ' When the grid is bound, the row must go into the DataSet table "ProdutosSefaz" so
            ' the binding shows it. DataSource must then be a DataSet, because DirectCast throws
            ' for any other type. An unbound grid takes the row directly.
            If Not dtgIEstadual.DataSource Is Nothing Then
                Dim dtSet As DataSet = DirectCast(dtgIEstadual.DataSource, DataSet)
                dtSet.Tables("ProdutosSefaz").Rows.Add(NovaLinha)
            Else
                Me.dtgIEstadual.Rows.Add(NovaLinha)
            End If
        ElseIf Me.dtgIEstadual.ColumnCount = "106" Then

            ' In the 106-column layout the dates come right after the first entry, so they are the
            ' second and third values.
            Dim NovaLinha() As String = { _
                                          "", "01-01-2010 00:00:00", _
                                          "31-12-2050 00:00:00", _
                                          "N", "0,00", "", _
                                          "0,00", "0,00", _
                                          "0,00", "0,00", _
                                          "0,00", "0,00", _
                                          "", "0,00", "0,00", "0", _
                                          "", "", "0,00", "0,00", _
                                          "0,00", "0,00", _
                                          "0,00", "0,00", _
                                          "", "0,00", "0,00", "0", _
                                          "", "", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", _
                                          "", "0,00", "0,00", "0", "", "", "0,00", "0,00", "", "", "0,00", "0,00", "", _
                                          "0,00", "", "0,00", "0,00", "0,00", "0,00", "", "", "", _
                                          "0,00", "0,00", "0,00", "0,00", "0,00", _
                                          "0,00", "0,00", "0,00", "0,00", "0,00", _
                                          "0,00", "0,00", "0,00", "0,00", "0,00", _
                                          "0,00", "", "0,00", "0,00", "", "", "", _
                                          "0,00", "0,00", "0,00", "0,00", "0,00", _
                                          "", "", "", "", "", _
                                          "0,00", "0,00", "", "", "0,00", "", "", _
                                          "0,00", "0,00", "0,00", "0", "0,00", "", "0,00"}

            If Not dtgIEstadual.DataSource Is Nothing Then
                Dim dtSet As DataSet = DirectCast(dtgIEstadual.DataSource, DataSet)
                dtSet.Tables("ProdutosSefaz").Rows.Add(NovaLinha)
            Else
                Me.dtgIEstadual.Rows.Add(NovaLinha)
            End If
        ElseIf Me.dtgIEstadual.ColumnCount = "104" Then

            ' The 104-column template matches the first one in its leading entries, with the dates
            ' again fourth and fifth.
            Dim NovaLinha() As String = {"", "", "", _
                                        "01-01-2010 00:00:00", _
                                        "31-12-2050 00:00:00", _
                                           "N", "0,00", "",
                                           "0,00", "0,00", _
                                           "0,00", "0,00", _
                                           "0,00", "0,00", _
                                           "0,00", "", "0,00", _
                                           "0,00", "00", "", _
                                           "", "0,00", "0,00", _
                                           "0,00", "0,00", _
                                           "0,00", "0,00", _
                                           "", "0,00", "0,00", _
                                           "00", "", "", _
                                           "0,00", "0,00", _
                                           "0,00", "0,00", _
                                           "0,00", "0,00", _
                                           "", "0,00", "0,00", _
                                           "00", "", "00", _
                                           "0,00", "0,00", _
                                           "", "", "0,00", _
                                           "0,00", "", "00", _
                                           "", "0,00", "0,00", "0,00", "0,00", _
                                           "", "", "", "0,00", _
                                           "0,00", "0,00", "0,00", "0,00", "0,00", _
                                           "0,00", "0,00", "0,00", "0,00", "0,00", _
                                           "0,00", "0,00", "0,00", "0,00", "0,00", _
                                           "", "", "0,00", "0,00", "", "00", "00", _
                                           "0,00", "0,00", "0,00", "0,00", "0,00", _
                                           "", "", "", "", "", _
                                           "0,00", "0,00", "", "0", "0", "0", "0,00", "0,00"}

            If Not dtgIEstadual.DataSource Is Nothing Then
                Dim dtSet As DataSet = DirectCast(dtgIEstadual.DataSource, DataSet)
                dtSet.Tables("ProdutosSefaz").Rows.Add(NovaLinha)
            Else
                Me.dtgIEstadual.Rows.Add(NovaLinha)
            End If

        End If

        ' This test reads the referential from txtProdutoReferencialSPED, while the template
        ' choice above used ReferencialAnterior. With the literal value only the UF column is made
        ' editable; otherwise FormataDataGridIEstadual reformats the whole grid.
        If Not (Me.txtProdutoReferencialSPED.Text = "12345678.999") Then
            Me.FormataDataGridIEstadual(Me.dtgIEstadual)
        Else
            Me.dtgIEstadual.Columns("UF").ReadOnly = False
        End If
    End Sub

End Class

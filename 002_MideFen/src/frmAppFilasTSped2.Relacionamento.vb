' Event handlers for this form's inbox relationship screen. Selecting an inbox refreshes its
' active/paused indicator and loads per-inbox flags. Saving pushes grid rows through TSPED, then
' refreshes and resends. Other buttons open detail dialogs, filter the inbox list or bulk-edit
' grid cells. Every handler that reaches a database first re-derives the centralizer and inbox
' codes from the combo texts, then rebuilds ConnectionStringDB with
' RemontarStringConexaoComCentralizador, and stops silently if that string is blank. These shared
' form fields are overwritten on each call, so they always reflect the last handler run.
Imports System.Data.OleDb
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Web
Imports Microsoft.Office.Interop
Imports RestSharp
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmAppFilasTSped2
    Inherits System.Windows.Forms.Form

    Private Sub cmbCaixaEntrada_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbCaixaEntrada.SelectedIndexChanged

        pbxStatus.Image = Nothing
        pbxStatus.Tag = ""
        txtDataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada.Text = ""
        txtDataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada.Text = ""

        If cmbCaixaEntrada.Text = "<Todos>" Or cmbCaixaEntrada.Text.Trim.Length = 0 Then
            Exit Sub
        End If
        ' The code is the text after the last hyphen: "Loja Centro-015" gives "015". Text without
        ' a hyphen is used whole.
        Me.CentralizadorSelecionado = cmbCentralizador.Text.Split("-")(cmbCentralizador.Text.Split("-").Length - 1)
        Me.CaixaEntradaSelecionada = cmbCaixaEntrada.Text.Split("-")(cmbCaixaEntrada.Text.Split("-").Length - 1)

        Dim TSPED As New TSPED, StatusTicketTSPEDFilaNFEntradaHabilitado As String = ""
        Dim DataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada As String = ""
        Dim DataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada As String = ""

        Try
            'REFRESH DO STATUS DE ATIVADA OU DESATIVADA A FILA A QUAL ESTA SELECIONADA
            TSPED.StatusTicketTSPEDFilaNFEntradaHabilitado(Me.ConnectionStringDB2, Me.CentralizadorSelecionado, Me.CaixaEntradaSelecionada,
                                                           StatusTicketTSPEDFilaNFEntradaHabilitado, DataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada,
                                                           DataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada)

            ' Only "P" shows red and tags "P". Any other value, including an empty one, shows
            ' green and tags "A".
            If StatusTicketTSPEDFilaNFEntradaHabilitado = "P" Then
                pbxStatus.Image = pbxVermelho.Image
                pbxStatus.Tag = "P"
            Else
                pbxStatus.Image = pbxVerde.Image
                pbxStatus.Tag = "A"
            End If

            ' Placeholders are set first and replaced only by non-blank dates, so a blank value
            ' reads as "never".
            txtDataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada.Text = "<nunca ativado>"
            txtDataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada.Text = "<nunca desativado>"

            If DataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada.Trim.Length <> 0 Then
                txtDataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada.Text = DataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada
            End If

            If DataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada.Trim.Length <> 0 Then
                txtDataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada.Text = DataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada
            End If

            ' If this connection string is blank, or the record lookup below fails, the handler
            ' leaves before pbxStatus.Enabled is set. The indicator is only enabled once the inbox
            ' record has loaded.
            ConnectionStringDB = TSPED.RemontarStringConexaoComCentralizador(Me.ConnectionStringDB2, UsuarioLogin, Me.CentralizadorSelecionado)

            If ConnectionStringDB.Trim.Length = 0 Then
                Exit Sub
            End If

            Dim CaixaEntrada As New MideFen.CaixaEntrada(Me.ConnectionStringDB2, ConnectionStringDB)

            ' Points the inbox's DB object at the centralizer-specific string, whatever the
            ' constructor assigned.
            CaixaEntrada.DB.ConnectionString = ConnectionStringDB

            CaixaEntrada.Identificacao = Me.CaixaEntradaSelecionada

            If CaixaEntrada.SelectRegistro = False Then
                Exit Sub
            End If

            Me.IgnoraRegraImportacao = CaixaEntrada.IgnoraRegraImportacao
            ' Stored as "S"/"N" text rather than a Boolean.
            Me.AssumirCNPJPLU = IIf(CaixaEntrada.AssumirCNPJPLU = True, "S", "N")

            pbxStatus.Enabled = True

            ' The status combo's handler is called directly so its logic runs against the inbox
            ' and flags just loaded.
            cmbStatus_SelectedIndexChanged(cmbStatus, e)


        Catch ex As Exception
            ' Any failure, including the status lookup, is shown as a critical message. Fields set
            ' before the failure keep their new values.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try

    End Sub

    Private Sub btnSalvarRelacionamento_Click(sender As System.Object, e As System.EventArgs) Handles btnSalvarRelacionamento.Click
        'SALVAR OS DADOS DA PLANILHA NO BANCO DE DADOS

        Dim CNPJInformado As Boolean = True

        If CNPJInformado = False Then
            MsgBox("Produto ou Uso Item não informado! Impossível Salvar!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        If MsgBox("Deseja Salvar os Produtos Relacionados ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The codes are re-read here because the combos may have changed since the inbox was
        ' selected.
        Me.CentralizadorSelecionado = cmbCentralizador.Text.Split("-")(cmbCentralizador.Text.Split("-").Length - 1)
        Me.CaixaEntradaSelecionada = cmbCaixaEntrada.Text.Split("-")(cmbCaixaEntrada.Text.Split("-").Length - 1)
        Dim TSPED As New TSPED()

        ConnectionStringDB = TSPED.RemontarStringConexaoComCentralizador(Me.ConnectionStringDB2, UsuarioLogin, Me.CentralizadorSelecionado)

        If ConnectionStringDB.Trim.Length = 0 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Only on a successful save does the form refresh, select every row and run the resend
        ' handler. The refresh comes first so the selection covers the reloaded rows.
        If TSPED.SalvarProdutoEmitenteFaltante(Me.DataGridView1, ConnectionStringDB, UsuarioLogin) = True Then

            btnRefresh_Click(Me.btnRefresh, e)

            For i As Integer = 0 To Me.DataGridView1.Rows.Count - 1
                Me.DataGridView1.Rows(i).Selected = True
            Next

            btnReenviarStatusPendente_Click(Me.btnReenviarStatusPendente, e)

        End If

        ' The cursor is restored whether or not the save reported success.
        Me.Cursor = Cursors.Default

    End Sub


    Private Sub btnVisualizarItensNF_Click(sender As System.Object, e As System.EventArgs) Handles btnVisualizarItensNF.Click

        If cmbCentralizador.Text = "<Todos>" Or cmbCaixaEntrada.Text = "<Todos>" Then
            MsgBox("Selecione Especificamente um Centralizador e uma Caixa de Entrada", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Exactly one row must be selected, since its issuer, series and number identify the
        ' document.
        If Me.DataGridView1.SelectedRows.Count <> 1 Then
            MsgBox("Selecione um Único Registro para Visualizar!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Me.CentralizadorSelecionado = cmbCentralizador.Text.Split("-")(cmbCentralizador.Text.Split("-").Length - 1)
        Me.CaixaEntradaSelecionada = cmbCaixaEntrada.Text.Split("-")(cmbCaixaEntrada.Text.Split("-").Length - 1)
        Dim TSPED As New TSPED()

        ConnectionStringDB = TSPED.RemontarStringConexaoComCentralizador(Me.ConnectionStringDB2, UsuarioLogin, Me.CentralizadorSelecionado)

        If ConnectionStringDB.Trim.Length = 0 Then
            Exit Sub
        End If

        Dim frmGadget As New frmGadgetGIAItem

        frmGadget.TelaOrigem = "VISUALIZARITEM"
        frmGadget.CaixaEntrada = Me.CaixaEntradaSelecionada
        ' The issuer CNPJ/CPF, series and number from the selected row are trimmed and handed to
        ' the item dialog along with the inbox code.
        frmGadget.COD_PART = Me.DataGridView1.SelectedRows(0).Cells("CNPJCPFEmitente").Value.ToString.Trim
        frmGadget.SER = Me.DataGridView1.SelectedRows(0).Cells("Serie").Value.ToString.Trim
        frmGadget.NUM_DOC = Me.DataGridView1.SelectedRows(0).Cells("Numero").Value.ToString.Trim
        frmGadget.ConnectionStringDB = ConnectionStringDB
        frmGadget.ShowDialog()

    End Sub

    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+V pastes only while the status is "Falta Relacionamento (X)", the save button is
        ' visible, the grid is the active control and the first selected cell is in the Produto
        ' column. Once those hold, every selected cell receives the clipboard text, whatever its
        ' column.
        If cmbStatus.Text = "Falta Relacionamento (X)" And btnSalvarRelacionamento.Visible = True Then
            If Me.DataGridView1.Columns.Contains("Produto") = True AndAlso Me.DataGridView1.SelectedCells.Count > 0 Then
                If Me.DataGridView1.Columns(Me.DataGridView1.SelectedCells(0).ColumnIndex).Name = "Produto" Then
                    If e.Control = True And e.KeyCode = Keys.V And Me.ActiveControl.Name = "DataGridView1" Then
                        'Cola em todas as células selecionadas.
                        For i = 0 To Me.DataGridView1.SelectedCells.Count - 1
                            Me.DataGridView1.SelectedCells(i).Value = Clipboard.GetText
                        Next
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btnFiltrarCx_Click(sender As System.Object, e As System.EventArgs) Handles btnFiltrarCx.Click
        ' InputBox returns an empty string on cancel, so cancelling leaves the current list
        ' unchanged.
        Dim TextoFiltro As String = InputBox("Digite Texto:", "FILTRAR CAIXAS DE ENTRADA")

        If TextoFiltro.Trim.Length = 0 Then
            Exit Sub
        End If

        ' The typed text is a case-insensitive regular expression. An invalid pattern is reported
        ' and the list is left as it was.
        Dim Regex As System.Text.RegularExpressions.Regex
        Try
            Regex = New System.Text.RegularExpressions.Regex(TextoFiltro, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Catch ex As ArgumentException
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End Try

        Dim ItensCombo As New List(Of String)
        ' Tag must hold the full List(Of String) of inboxes. Filtering from it rather than from
        ' Items means a new filter does not narrow an earlier one.
        ItensCombo = cmbCaixaEntrada.Tag

        cmbCaixaEntrada.Items.Clear()

        For Each Valor In ItensCombo
            Dim Achou As System.Text.RegularExpressions.Match = Regex.Match(Valor)
            ' Only the first match is tested, and it must be non-empty. With pattern "a*", "bac"
            ' is dropped because its first match is empty at position 0.
            If Achou.Value <> "" Then
                cmbCaixaEntrada.Items.Add(Valor)
            End If
        Next
    End Sub

    Private Sub btnAplicacao_Click(sender As System.Object, e As System.EventArgs) Handles btnAplicacao.Click
        ' The action proceeds only when the first selected cell sits in the Aplicacao column.
        If Me.DataGridView1.SelectedCells.Count = 0 OrElse Me.DataGridView1.Columns(Me.DataGridView1.SelectedCells(0).ColumnIndex).Name <> "Aplicacao" Then
            MsgBox("Não Existe Nenhuma Linha na Grid e/ou Selecionada Para Entrada dos dados!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        Dim Aplicacao As String = ""
        Aplicacao = InputBox("Entre com a Aplicação para os Itens :", "APLICAÇÃO")

        If Aplicacao.Trim.Length = 0 Then
            MsgBox("Aplicação não Informado!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Each selected cell's row gets the value in its Aplicacao cell. Several selected cells in
        ' one row simply write the same value again.
        For i = 0 To Me.DataGridView1.SelectedCells.Count - 1
            Me.DataGridView1.Rows(Me.DataGridView1.SelectedCells(i).RowIndex).Cells("Aplicacao").Value = Aplicacao.Trim
        Next
    End Sub

    Private Sub btnLimparAplicacao_Click(sender As System.Object, e As System.EventArgs) Handles btnLimparAplicacao.Click
        If Me.DataGridView1.SelectedCells.Count = 0 OrElse Me.DataGridView1.Columns(Me.DataGridView1.SelectedCells(0).ColumnIndex).Name <> "Aplicacao" Then
            MsgBox("Não Existe Nenhuma Linha na Grid e/ou Selecionada Para Limpar os dados!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        For i = 0 To Me.DataGridView1.SelectedCells.Count - 1
            ' Clears to an empty string, not Nothing, in the Aplicacao cell of each row that has a
            ' selected cell.
            Me.DataGridView1.Rows(Me.DataGridView1.SelectedCells(i).RowIndex).Cells("Aplicacao").Value = ""
        Next
    End Sub

    Private Sub btnExpSemEAN_Click(sender As System.Object, e As System.EventArgs) Handles btnExpSemEAN.Click

        ' This export also needs one specific centralizer and inbox.
        If cmbCentralizador.Text = "<Todos>" Or cmbCaixaEntrada.Text = "<Todos>" Then
            MsgBox("Selecione Especificamente um Centralizador e uma Caixa de Entrada", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' An empty grid is reported as having no inconsistencies, and no dialog opens.
        If Me.DataGridView1.Rows.Count = 0 Then
            MsgBox("Não há inconsistencias para visualizar!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Me.CentralizadorSelecionado = cmbCentralizador.Text.Split("-")(cmbCentralizador.Text.Split("-").Length - 1)
        Me.CaixaEntradaSelecionada = cmbCaixaEntrada.Text.Split("-")(cmbCaixaEntrada.Text.Split("-").Length - 1)
        Dim TSPED As New TSPED()

        ConnectionStringDB = TSPED.RemontarStringConexaoComCentralizador(Me.ConnectionStringDB2, UsuarioLogin, Me.CentralizadorSelecionado)

        If ConnectionStringDB.Trim.Length = 0 Then
            Exit Sub
        End If

        ' The export dialog receives only the inbox code and the rebuilt connection string.
        Dim frmGadget As New TORROREXExpProdutosSemEAN()

        frmGadget.CaixaEntrada = Me.CaixaEntradaSelecionada
        frmGadget.ConnectionStringDB = ConnectionStringDB
        frmGadget.ShowDialog()

    End Sub
End Class

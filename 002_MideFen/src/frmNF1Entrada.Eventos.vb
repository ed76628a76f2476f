Partial Public Class frmNF1Entrada

    ''' <summary>
    ''' Unlike the grid-click load, which sets Acao to "A", this sets "I" and builds empty unbound
    ''' item columns, so the next item is added as an unbound row.
    ''' </summary>
    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        Acao = "I"
        Call LimpaTela(sender, e)
        Dim NF As New NF1Entrada(MySettingsConnectionStringDB, Identificacao, MySettingsUsuarioLogin)
        Call NF.CriaColunasDataGridItens(DataGridItens)
        FormataDataGridItens()
        ' Cleared last because a blank new invoice has nothing to lose.
        PerguntarSalvar = False
    End Sub

    Private Sub btnNovoItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovoItem.Click
        ' A loaded invoice leaves the grid bound to a DataSet, and a bound DataGridView rejects
        ' direct Rows.Add, so the row goes into the bound table named by DataMember instead.
        If DataGridItens.DataSource Is Nothing Then
            DataGridItens.Rows.Add()
        Else
            Dim Tabela As DataTable = CType(DataGridItens.DataSource, DataSet).Tables(DataGridItens.DataMember)
            Tabela.Rows.Add(Tabela.NewRow)
        End If
        ' Focus jumps to the TipoItem cell of the last row, which is the row just added.
        DataGridItens.CurrentCell = DataGridItens.Rows(DataGridItens.Rows.Count - 1).Cells("TipoItem")
        PerguntarSalvar = True
    End Sub

    Private Sub btnExcluirItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluirItem.Click
        If DataGridItens.CurrentRow Is Nothing Then Exit Sub
        If MsgBox("Confirma a Exclusão do Item?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
        DataGridItens.Rows.Remove(DataGridItens.CurrentRow)
        CalculaTotalBrutoNota()
        ' Set after the totals are recalculated from the remaining rows, so leaving the form asks
        ' before discarding the deletion.
        PerguntarSalvar = True
    End Sub

    Private Sub btnExcluirFatura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluirFatura.Click
        If DataGridFaturas.CurrentRow Is Nothing Then Exit Sub
        ' The invoice row is blanked rather than removed, so the faturas grid keeps its row count.
        For Each Celula As DataGridViewCell In DataGridFaturas.CurrentRow.Cells
            Celula.Value = ""
        Next
        PerguntarSalvar = True
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        ' Closing the panel re-enables the toolbar, tabs and invoice list in one place.
        pnlMod01.Visible = False
        Toolbar.Enabled = True
        tabDadosNF.Enabled = True
        DataGridView1.Enabled = True
    End Sub

    Private Sub btnNumero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNumero.Click
        NumeroEspecifico = InputBox("Entre Com o Número da Nota para Pesquisar:", "Filtrar Número da Nota", "")
        ' Val gives 0 for empty or non-numeric input, so "", "abc" and "0" are all rejected, while
        ' "123" runs the refresh.
        If Val(NumeroEspecifico) = 0 Then
            NumeroEspecifico = ""
            MsgBox("Número Inválido Ou Não Informado", vbInformation + vbOKOnly, "MENSAGEM")
        Else
            btnRefresh_Click(btnRefresh, e)
            ' Cleared after the refresh so later refreshes are no longer filtered to this number.
            NumeroEspecifico = ""
        End If
    End Sub

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Funcoes.ExportToExcel(DataGridView1, "NF1Entrada")
    End Sub

    Private Sub btnPLUxClasse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPLUxClasse.Click
        Dim frm As New RFDPLUxClasseConsumo
        frm.ConnectionStringCentralizador = MySettingsConnectionStringDB
        frm.CaixaEntrada = Identificacao
        frm.ShowDialog()
    End Sub

    Private Sub btnPesqProduto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesqProduto.Click
        For Each Linha As DataGridViewRow In DataGridItens.Rows
            ' The match is a case-insensitive substring, and the first matching row wins. An empty
            ' filter matches the first row with any description, because Contains("") is true.
            If Linha.Cells("Descricao").Value IsNot Nothing AndAlso Linha.Cells("Descricao").Value.ToString.ToUpper.Contains(txtFiltroDesc.Text.Trim.ToUpper) Then
                DataGridItens.CurrentCell = Linha.Cells("Descricao")
                Exit For
            End If
        Next
    End Sub

    Private Sub cmbModeloDocumento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbModeloDocumento.SelectedIndexChanged
        'Classe de consumo (C500): NF/Conta de Energia, Gás e Água
        Dim Modelo As String = Mid(cmbModeloDocumento.Text, 1, 2)
        ' Only models "06", "28" and "29" take a consumption class. The grid-click load sets the
        ' model before choosing the class, so this handler runs first and cannot clear the loaded
        ' class.
        cmbCOD_CONS.Enabled = (Modelo = "06" Or Modelo = "28" Or Modelo = "29")
        ' Disabling also clears any selection, so another model never keeps a stale class.
        If Not cmbCOD_CONS.Enabled Then cmbCOD_CONS.SelectedIndex = -1
    End Sub

    Private Sub cmbModeloDocumentoFiltro_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbModeloDocumentoFiltro.SelectedIndexChanged
        ' The Visible guard stops the list from refreshing while the combo is being filled before
        ' the form is shown.
        If Me.Visible Then btnRefresh_Click(btnRefresh, e)
    End Sub

    Private Sub cmdConsultaParticipante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConsultaParticipante.Click
        Dim NF As New NF1Entrada(MySettingsConnectionStringDB, Identificacao, MySettingsUsuarioLogin)
        NF.CnpjCpf = txtCnpjCpf.Text.Trim
        ' When no participant is found, the fields on screen stay as they were.
        If NF.SelectParticipante() = False Then
            MsgBox("Participante Não Cadastrado!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        ParticipanteSimplesNacional = NF.RegimeTributario
        txtRazaoSocial.Text = NF.RazaoSocial
        txtEndereco.Text = NF.Endereco
        txtNro.Text = NF.Nro
        txtBairro.Text = NF.Bairro
        txtComplemento.Text = NF.Complemento
        txtTelefone.Text = NF.Telefone
        txtCodigoCidade.Text = NF.CodigoCidade
        txtCidade.Text = NF.Cidade
        txtCodigoPais.Text = NF.CodigoPais
        txtPais.Text = NF.Pais
        txtCep.Text = NF.CEP
        txtIE.Text = NF.IE
        ' This assignment raises SelectedIndexChanged only when the UF actually changes. If it
        ' does not change, the city and country values read above are not overridden.
        cmbUF.SelectedValue = NF.UF
        txtSuframa.Text = NF.Suframa
    End Sub

    Private Sub dtgLogs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgLogs.CellClick
        If e.RowIndex < 0 Then Exit Sub
        txtLogCompleto.Text = dtgLogs.Rows(e.RowIndex).Cells("Log").Value.ToString
    End Sub

    Private Sub txtDataEntradaSaida_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataEntradaSaida.LostFocus
        ' An invalid date leaves the apuração date unchanged.
        If IsDate(txtDataEntradaSaida.Text) Then txtDataEntradaSaidaApuracao.Text = txtDataEntradaSaida.Text
    End Sub

    Private Sub txtVlrTotalManual_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVlrTotalManual.Leave
        ' Points are stripped as thousand separators and the comma becomes the point that Val
        ' expects. For example, "1.234,5" becomes "1234.5", which is shown with two decimals.
        txtVlrTotalManual.Text = Format(Val(txtVlrTotalManual.Text.Replace(".", "").Replace(",", ".")), "###########0.00")
    End Sub

    Private Sub DataGridItens_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridItens.EditingControlShowing
        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            ' The reference is kept only while the cell is being edited. CellLeave releases it.
            cmbEdit = CType(e.Control, DataGridViewComboBoxEditingControl)
            ' DropDownList stops free text from being typed into item combo cells.
            cmbEdit.DropDownStyle = ComboBoxStyle.DropDownList
        End If
    End Sub

    Private Sub DataGridItens_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridItens.CellLeave
        If Not cmbEdit Is Nothing Then
            cmbEdit = Nothing
        End If
    End Sub

    'Log de alterações: cada entrada começa com "Usuario: ..., Data: dd/MM/yyyy HH:mm:ss, ..."
    Private Sub FaturaFormataDataGridLogs(ByRef dtgLogs As DataGridView, Optional ByVal LogAlteracao As String = "")
        ' The columns are rebuilt on every call, so loading another invoice replaces the previous
        ' log rows.
        dtgLogs.Columns.Clear()
        dtgLogs.Columns.Add("Usuario", "Usuário")
        dtgLogs.Columns.Add("Data", "Data")
        dtgLogs.Columns.Add("Log", "Alteração")
        dtgLogs.Columns("Log").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' Splitting on the "Usuario: " marker gives one piece per entry. The text before the first
        ' marker is usually empty and is skipped.
        For Each Entrada As String In Split(LogAlteracao, "Usuario: ")
            If Entrada.Trim.Length = 0 Then Continue For
            Dim Campos As String() = Entrada.Split(","c)
            ' The first comma-separated field is the user and the second, without "Data:", is the
            ' date. The full entry with its marker restored goes to the Log column, so commas
            ' inside the text do not lose anything.
            dtgLogs.Rows.Add(Campos(0).Trim, If(Campos.Length > 1, Campos(1).Replace("Data:", "").Trim, ""), "Usuario: " & Entrada.Trim)
        Next
    End Sub

    Private Sub CongelaColunas()
        ' Freezing a DataGridView column also freezes every column displayed to its left.
        If DataGridItens.Columns.Contains("Descricao") Then DataGridItens.Columns("Descricao").Frozen = True
    End Sub

    Private Sub FormataDataGridItens()
        For Each Coluna As DataGridViewColumn In DataGridItens.Columns
            Coluna.SortMode = DataGridViewColumnSortMode.NotSortable
            If Coluna.Name.StartsWith("Valor") Or Coluna.Name = "Qtde" Or Coluna.Name = "ValUni" Or Coluna.Name = "ValTot" Or Coluna.Name = "RateioOutras" Or Coluna.Name = "DescontoItem" Then
                Coluna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        Next
        'Rateio calculado por CalculaRateioOutras
        For Each Nome As String In New String() {"RateioOutras", "ValorFreteItem", "ValorSeguroItem", "ValorOutrasItem", "DescontoItem"}
            ' These columns are filled by CalculaRateioOutras, so they are locked against typing.
            ' The Contains check skips any column the current layout lacks.
            If DataGridItens.Columns.Contains(Nome) Then DataGridItens.Columns(Nome).ReadOnly = True
        Next
        CongelaColunas()
    End Sub

    'Rateio (Fr+Sg+OD-Ds) do frete, seguro, outras despesas e desconto da nota pelos itens, na proporção do valor total de cada item
    Private Sub CalculaRateioOutras()
        Dim TotalItens As Double = 0
        For Each Linha As DataGridViewRow In DataGridItens.Rows
            ' Appending "" turns a null cell into "", which Val reads as 0. The comma is swapped
            ' for the point that Val parses.
            TotalItens += Val((Linha.Cells("ValTot").Value & "").Replace(",", "."))
        Next
        ' With a zero total no share can be computed, so the previous per-item values are kept.
        If TotalItens = 0 Then Exit Sub
        Dim Frete As Double = Val(txtValorFrete.Text.Replace(",", "."))
        Dim Seguro As Double = Val(txtValorSeguro.Text.Replace(",", "."))
        Dim Outras As Double = Val(txtValorOutras.Text.Replace(",", "."))
        Dim Desconto As Double = Val(txtDesconto.Text.Replace(",", "."))
        For Each Linha As DataGridViewRow In DataGridItens.Rows
            ' Each item's share is its ValTot over the sum. For items of 100 and 300 with a
            ' freight of 40, the shares are 0.25 and 0.75, giving 10.00 and 30.00.
            Dim Parte As Double = Val((Linha.Cells("ValTot").Value & "").Replace(",", ".")) / TotalItens
            Linha.Cells("ValorFreteItem").Value = Format(Frete * Parte, "###########0.00")
            Linha.Cells("ValorSeguroItem").Value = Format(Seguro * Parte, "###########0.00")
            Linha.Cells("ValorOutrasItem").Value = Format(Outras * Parte, "###########0.00")
            Linha.Cells("DescontoItem").Value = Format(Desconto * Parte, "###########0.00")
            ' Each value is rounded per row, so the per-item amounts may differ by cents from the
            ' invoice totals.
            Linha.Cells("RateioOutras").Value = Format((Frete + Seguro + Outras - Desconto) * Parte, "###########0.00")
        Next
    End Sub

End Class

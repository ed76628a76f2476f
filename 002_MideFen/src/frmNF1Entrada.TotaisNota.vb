' Implements the totals, lookups and deletion logic of the incoming note form.
' CalculaTotalBrutoNota walks every row of DataGridItens and writes each line's total, IPI, PIS,
' COFINS and ISS values back into the row. It also accumulates product and service totals into the
' form's text boxes, then sums the ICMS columns and builds the note total. The button click and
' every LostFocus of the value boxes both funnel into that recalculation. btnExcluir_Click deletes
' the notes selected in DataGridView1 through NF1Entrada, after checking TSPED tickets, and
' finally refreshes the query.
Imports RalvaNia.TSPED

Partial Public Class frmNF1Entrada
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handling this event stops the grid from showing its own error dialog when a cell value
    ''' cannot be converted to its column type.
    ''' </summary>
    Private Sub DataGridItens_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridItens.DataError
        Try
            ' Cancelling keeps the rejected value from being committed to the cell.
            e.Cancel = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub




    ''' <summary>
    ''' Keeps product and service fields mutually exclusive per row: products lose ISS data,
    ''' services lose IPI data. Rows whose TipoItem is empty or holds any other code are left
    ''' untouched.
    ''' </summary>
    Private Sub AjustaDadosExcludentes()
        For i = 0 To DataGridItens.Rows.Count - 1
            If DataGridItens.Rows(i).Cells("TipoItem").Value IsNot Nothing Then

                ' A product row carries no ISS, so its ISS rate, ISS value and service code are
                ' zeroed, and its ISSQN situation is cleared and locked.
                If DataGridItens.Rows(i).Cells("TipoItem").Value = "P" Then

                    DataGridItens.Rows(i).Cells("ISS").Value = "0,00"
                    DataGridItens.Rows(i).Cells("ValorISS").Value = "0,00"
                    DataGridItens.Rows(i).Cells("CodigoServicoISS").Value = "0"
                    DataGridItens.Rows(i).Cells("SitTribISSQN").Value = ""
                    DataGridItens.Rows(i).Cells("SitTribISSQN").ReadOnly = True
                End If
                ' A service row has IPI zeroed and its ISSQN situation unlocked again, undoing a
                ' lock left from when the row was a product.
                If DataGridItens.Rows(i).Cells("TipoItem").Value = "S" Then
                    DataGridItens.Rows(i).Cells("IPI").Value = "0,00"
                    DataGridItens.Rows(i).Cells("ValorIPI").Value = "0,00"

                    DataGridItens.Rows(i).Cells("SitTribISSQN").ReadOnly = False
                End If
            End If
        Next



    End Sub

    ''' <summary>
    ''' Maps an ISSQN situation to its display text using only the first character, so "Retida"
    ''' gives "R – RETIDA". An unknown letter, a lowercase letter or a blank input returns an empty
    ''' string.
    ''' </summary>
    Public Function RetornoDescricaoSitTribISSQN(SitTribISSQN As String) As String

        RetornoDescricaoSitTribISSQN = ""
        If SitTribISSQN.Trim.Length > 0 Then
            If SitTribISSQN.Substring(0, 1) = "N" Then
                RetornoDescricaoSitTribISSQN = "N – NORMAL"
            ElseIf SitTribISSQN.Substring(0, 1) = "R" Then
                RetornoDescricaoSitTribISSQN = "R – RETIDA"
            ElseIf SitTribISSQN.Substring(0, 1) = "S" Then
                RetornoDescricaoSitTribISSQN = "S – SUBSTITUTA"
            ElseIf SitTribISSQN.Substring(0, 1) = "I" Then
                RetornoDescricaoSitTribISSQN = "I – ISENTA"
            End If
        End If

    End Function

    Private Sub btnSumarizaNota_Click(sender As Object, e As System.EventArgs) Handles btnSumarizaNota.Click
        CalculaTotalBrutoNota()
    End Sub

    ''' <summary>
    ''' Recomputes every row value and every note total from scratch. All amounts travel as strings:
    ''' commas are swapped for dots before each Val call, because Val only reads a dot as the
    ''' decimal separator and stops at the first comma.
    ''' </summary>
    Private Sub CalculaTotalBrutoNota()
        Dim Qtde As String
        Dim ValUni As String
        Dim ValTot As String
        Dim IPI As String
        Dim ValorIPI As String
        Dim PIS As String
        Dim ValorPIS As String
        Dim Limin As String
        Dim COFINS As String
        Dim ValorCOFINS As String
        Dim TributacaoPIS As Object
        Dim TributacaoCOFINS As Object
        Dim ISS As String
        Dim ValorISS As String


        ' Totals are cleared first because the loops below add onto whatever is in these boxes;
        ' without this, each run would add onto the previous result.
        txtBaseICMS.Text = ""
        txtBaseICMSSubs.Text = ""
        txtValorICMS.Text = ""
        txtValorICMSSubs.Text = ""
        txtTotalProduto.Text = ""
        txtTotalIPI.Text = ""
        txtTotalPIS.Text = ""
        txtTotalCOFINS.Text = ""
        txtTotalServicos.Text = ""
        txtValorISS.Text = ""
        txtTotalPISServicos.Text = ""
        txtTotalCOFINSServicos.Text = ""
        txtValorTotal.Text = ""

        ' Each row needs non-empty Qtde, ValUni, IPI, TributacaoPIS, PIS, LiminarEnergia,
        ' TributacaoCOFINS, COFINS, ISS and TipoItem cells, since ToString is called on each of
        ' them.
        For i = 0 To DataGridItens.Rows.Count - 1

            Qtde = Val(DataGridItens.Rows(i).Cells("Qtde").Value.ToString.Replace(",", "."))
            ValUni = Val(DataGridItens.Rows(i).Cells("ValUni").Value.ToString.Replace(",", "."))
            ' Line total = quantity × unit price, e.g. Qtde "2,5" and ValUni "10,00" give 2.5 × 10
            ' = 25.00, which is also written back to the ValTot cell.
            ValTot = Format(Val(Qtde.Replace(",", ".")) * Val(ValUni.Replace(",", ".")), "###########0.00")
            DataGridItens.Rows(i).Cells("ValTot").Value = Format(Val(ValTot.Replace(",", ".")), "###########0.00")
            IPI = Val(DataGridItens.Rows(i).Cells("IPI").Value.ToString.Replace(",", "."))
            ' IPI is a percentage of the line total: 25.00 at 10% gives 2.50.
            ValorIPI = Format((Val(ValTot.Replace(",", ".")) * Val(IPI.Replace(",", ".")) / 100), "###########0.00")
            TributacaoPIS = (DataGridItens.Rows(i).Cells("TributacaoPIS").Value).ToString
            PIS = Val(DataGridItens.Rows(i).Cells("PIS").Value.ToString.Replace(",", "."))
            ValorPIS = ""
            Limin = DataGridItens.Rows(i).Cells("LiminarEnergia").Value.ToString


            ' Codes 01 and 02 apply the PIS rate as a percentage of the line total: 25.00 at 1.65
            ' gives 0.4125, shown as 0.41. When LiminarEnergia holds a positive value, that value
            ' replaces the line total as the base.
            If TributacaoPIS = "01" Or TributacaoPIS = "02" Then
                ValorPIS = Format(Val(ValTot.Replace(",", ".")) * Val(PIS.Replace(",", ".")) / 100, "###########0.00")
                If Limin > 0 Then
                    ValorPIS = Format(Val(Limin.Replace(",", ".")) * Val(PIS.Replace(",", ".")) / 100, "###########0.00")
                End If
            ElseIf TributacaoPIS = "03" Then
                ' Code 03 treats the PIS rate as an amount per unit, so quantity 2.5 at rate 2
                ' gives 5.00 regardless of price.
                ValorPIS = Format(Val(Qtde.Replace(",", ".")) * Val(PIS.Replace(",", ".")), "###########0.00")
            Else
                ' Any other PIS code yields zero PIS for the line.
                ValorPIS = "0,00"
            End If
            TributacaoCOFINS = (DataGridItens.Rows(i).Cells("TributacaoCOFINS").Value).ToString
            COFINS = Val(DataGridItens.Rows(i).Cells("COFINS").Value.ToString.Replace(",", "."))
            ValorCOFINS = ""
            ' COFINS follows the same three-way rule as PIS, using its own code and rate but the
            ' same LiminarEnergia base.
            If TributacaoCOFINS = "01" Or TributacaoCOFINS = "02" Then
                ValorCOFINS = Format(Val(ValTot.Replace(",", ".")) * Val(COFINS.Replace(",", ".")) / 100, "###########0.00")
                If Limin > 0 Then
                    ValorCOFINS = Format(Val(Limin.Replace(",", ".")) * Val(COFINS.Replace(",", ".")) / 100, "###########0.00")
                End If
            ElseIf TributacaoCOFINS = "03" Then
                ValorCOFINS = Format(Val(Qtde.Replace(",", ".")) * Val(COFINS.Replace(",", ".")), "###########0.00")
            Else
                ValorCOFINS = "0,00"
            End If

            ISS = Val(DataGridItens.Rows(i).Cells("ISS").Value.ToString.Replace(",", "."))
            ' ISS is always computed from the row's rate. Product rows normally hold a zero rate
            ' after AjustaDadosExcludentes, and their ISS is never added to the totals below.
            ValorISS = Format((Val(ValTot.Replace(",", ".")) * Val(ISS.Replace(",", ".")) / 100), "###########0.00")

            ' Row values are written back before the totals are accumulated, so the grid and the
            ' text boxes come from the same figures.
            DataGridItens.Rows(i).Cells("ValorIPI").Value = ValorIPI
            DataGridItens.Rows(i).Cells("ValorPIS").Value = ValorPIS
            DataGridItens.Rows(i).Cells("ValorCOFINS").Value = ValorCOFINS
            DataGridItens.Rows(i).Cells("ValorISS").Value = ValorISS

            ' Product rows add to the product, IPI, PIS and COFINS boxes. Service rows add to the
            ' separate service boxes, and rows with any other TipoItem add to neither.
            If DataGridItens.Rows(i).Cells("TipoItem").Value.ToString = "P" Then
                'FORMULARIO          
                txtTotalProduto.Text = Format(Val(txtTotalProduto.Text.Replace(",", ".")) + Val(ValTot.Replace(",", ".")), "###########0.00")
                txtTotalIPI.Text = Format(Val(txtTotalIPI.Text.Replace(",", ".")) + Val(ValorIPI.Replace(",", ".")), "###########0.00")
                txtTotalPIS.Text = Format(Val(txtTotalPIS.Text.Replace(",", ".")) + Val(ValorPIS.Replace(",", ".")), "###########0.00")
                txtTotalCOFINS.Text = Format(Val(txtTotalCOFINS.Text.Replace(",", ".")) + Val(ValorCOFINS.Replace(",", ".")), "###########0.00")


            End If
            If DataGridItens.Rows(i).Cells("TipoItem").Value.ToString = "S" Then

                txtTotalServicos.Text = Format(Val(txtTotalServicos.Text.Replace(",", ".")) + Val(ValTot.Replace(",", ".")), "###########0.00")
                txtValorISS.Text = Format(Val(txtValorISS.Text.Replace(",", ".")) + Val(ValorISS.Replace(",", ".")), "###########0.00")
                txtTotalPISServicos.Text = Format(Val(txtTotalPISServicos.Text.Replace(",", ".")) + Val(ValorPIS.Replace(",", ".")), "###########0.00")
                txtTotalCOFINSServicos.Text = Format(Val(txtTotalCOFINSServicos.Text.Replace(",", ".")) + Val(ValorCOFINS.Replace(",", ".")), "###########0.00")

            End If
        Next


        'formulario

        CalculaRateioOutras()

        ' The ICMS base and value columns are summed only after CalculaRateioOutras runs, so these
        ' totals reflect whatever that call leaves in the cells.
        For i = 0 To DataGridItens.Rows.Count - 1
            txtBaseICMS.Text = Format(Val(txtBaseICMS.Text.Replace(",", ".")) + Val(DataGridItens.Rows(i).Cells("ValorBaseICMS").Value.ToString.Replace(",", ".")), "###########0.00")
            txtValorICMS.Text = Format(Val(txtValorICMS.Text.Replace(",", ".")) + Val(DataGridItens.Rows(i).Cells("ValorICMS").Value.ToString.Replace(",", ".")), "###########0.00")
            txtBaseICMSSubs.Text = Format(Val(txtBaseICMSSubs.Text.Replace(",", ".")) + Val(DataGridItens.Rows(i).Cells("ValorBaseICMSSubs").Value.ToString.Replace(",", ".")), "###########0.00")
            txtValorICMSSubs.Text = Format(Val(txtValorICMSSubs.Text.Replace(",", ".")) + Val(DataGridItens.Rows(i).Cells("ValorICMSSubs").Value.ToString.Replace(",", ".")), "###########0.00")
        Next

        ' Note total = ICMS substitution + products + services + freight + insurance + IPI + other
        ' − discount. ISS, PIS, COFINS and own ICMS are not added.
        txtValorTotal.Text = Val(txtValorTotal.Text.Replace(",", ".")) + Val(txtValorICMSSubs.Text.Replace(",", "."))
        txtValorTotal.Text = Val(txtValorTotal.Text.Replace(",", ".")) + Val(txtTotalProduto.Text.Replace(",", "."))
        txtValorTotal.Text = Val(txtValorTotal.Text.Replace(",", ".")) + Val(txtTotalServicos.Text.Replace(",", "."))
        txtValorTotal.Text = Val(txtValorTotal.Text.Replace(",", ".")) + Val(txtValorFrete.Text.Replace(",", "."))
        txtValorTotal.Text = Val(txtValorTotal.Text.Replace(",", ".")) + Val(txtValorSeguro.Text.Replace(",", "."))
        txtValorTotal.Text = Val(txtValorTotal.Text.Replace(",", ".")) + Val(txtTotalIPI.Text.Replace(",", "."))
        txtValorTotal.Text = Val(txtValorTotal.Text.Replace(",", ".")) + Val(txtValorOutras.Text.Replace(",", "."))
        txtValorTotal.Text = Val(txtValorTotal.Text.Replace(",", ".")) - Val(txtDesconto.Text.Replace(",", "."))
        ' The intermediate results are unformatted numbers, so the final Format gives the total
        ' its two-decimal display.
        txtValorTotal.Text = Format(Val(txtValorTotal.Text.Replace(",", ".")), "###########0.00")


    End Sub

    ''' <summary>
    ''' For an incoming note (optE), the issuer document mirrors the typed CNPJ/CPF. Otherwise the
    ''' issuer is the current Identificacao.
    ''' </summary>
    Private Sub txtCnpjCpf_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCnpjCpf.TextChanged
        If optE.Checked = True Then
            txtCNPJCPFEmitente.Text = txtCnpjCpf.Text
        Else
            'movimentação interna
            txtCNPJCPFEmitente.Text = Identificacao
        End If
    End Sub

    ''' <summary>
    ''' Opens the reference lookup on the municipality table, filtered by the chosen state and
    ''' pre-filled with the typed city name.
    ''' </summary>
    Private Sub cmdMunicipio_Click(sender As System.Object, e As System.EventArgs) Handles cmdMunicipio.Click
        ' The state must be chosen first because the lookup is filtered by it.
        If cmbUF.Text.Trim.Length = 0 Then
            MsgBox("Selecione Primeiro o Estado", vbExclamation, "MENSAGEM")
            Exit Sub
        End If
        Dim frm As New frmProdutoReferencial
        frm.UF = cmbUF.Text
        frm.Tabela = "TORROREXMunicipio"
        frm.ConnectionStringDB = MySettingsConnectionStringDB

        frm.DescricaoDefault = txtCidade.Text.Trim.ToUpper
        frm.ShowDialog()
        ' The code and name are overwritten only when the dialog returns a selected code, so
        ' closing it without a choice keeps the current values.
        If frm.SelecionadoCodigo.Length > 0 Then
            txtCodigoCidade.Text = frm.SelecionadoCodigo.Trim
            txtCidade.Text = frm.SelecionadoDescricao.Trim
        End If
    End Sub

    ''' <summary>
    ''' Same lookup flow as the municipality button, using the country table and no state filter.
    ''' </summary>
    Private Sub cmdPais_Click(sender As System.Object, e As System.EventArgs) Handles cmdPais.Click
        Dim frm As New frmProdutoReferencial
        frm.Tabela = "TORROREXPaises"
        frm.ConnectionStringDB = MySettingsConnectionStringDB

        frm.DescricaoDefault = txtPais.Text.Trim.ToUpper
        frm.ShowDialog()
        If frm.SelecionadoCodigo.Length > 0 Then
            txtCodigoPais.Text = frm.SelecionadoCodigo.Trim
            txtPais.Text = frm.SelecionadoDescricao.Trim
        End If
    End Sub


    ''' <summary>
    ''' Shared LostFocus handler that normalises the typed value and then recomputes all totals. Any
    ''' value typed into a box that CalculaTotalBrutoNota also fills is replaced by the recalculated
    ''' figure.
    ''' </summary>
    Private Sub FormataValores_LostFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtValorICMS.LostFocus, _
        txtValorICMSSubs.LostFocus, _
        txtBaseICMS.LostFocus, _
        txtBaseICMSSubs.LostFocus, _
        txtTotalProduto.LostFocus, _
        txtTotalIPI.LostFocus, _
        txtValorFrete.LostFocus, _
        txtValorSeguro.LostFocus, _
        txtDesconto.LostFocus, _
        txtValorOutras.LostFocus, _
        txtValorISS.LostFocus, _
        txtTotalServicos.LostFocus, _
        txtValorRetidoPIS.LostFocus, _
        txtValorRetidoCOFINS.LostFocus, _
        txtValorRetidoCSLL.LostFocus, _
        txtBaseIRRF.LostFocus, _
        txtValorRetidoIRRF.LostFocus, _
        txtBaseRetidoPrev.LostFocus, _
        txtValorRetidoPrev.LostFocus, _
        txtPesoLiquido.LostFocus, _
        txtPesoBruto.LostFocus


        ' A discount typed with "%" is turned into an amount taken from the product total. For
        ' example, "10%" on a product total of 200,00 becomes 20,00.
        If sender.name = "txtDesconto" Then
            If txtDesconto.Text.IndexOf("%") >= 0 Then
                txtDesconto.Text = txtDesconto.Text.Replace("%", "")
                ' Percentages below 0 or above 99 are reset to zero before conversion, giving a
                ' zero discount.
                If Val(txtDesconto.Text.Replace(",", ".")) < 0 Or Val(txtDesconto.Text.Replace(",", ".")) > 99 Then
                    txtDesconto.Text = "0,00"
                End If
                txtDesconto.Text = Format(Val(txtDesconto.Text.Replace(",", ".")) * Val(txtTotalProduto.Text.Replace(",", ".")) / 100, "#0.00")
            End If
        End If

        ' Weights keep three decimals, and every other box is formatted with two.
        If (sender.name = "txtPesoLiquido" Or sender.name = "txtPesoBruto") Then
            sender.Text = Format(Val(sender.Text.Replace(",", ".")), "#####0.000")
        Else
            sender.Text = Format(Val(sender.Text.Replace(",", ".")), "###########0.00")
        End If

        CalculaTotalBrutoNota()
    End Sub


    ''' <summary>
    ''' Deletes every note selected in the upper grid. The order of checks is: history connection,
    ''' delete permission, no grid cell in edit mode, at least one selection, then user
    ''' confirmation.
    ''' </summary>
    Private Sub btnExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btnExcluir.Click
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", vbExclamation, "MENSAGEM")
            Exit Sub
        End If
        If MySettingsExcluirNF1 <> "S" Then
            MsgBox("Voce Não Tem Permissão Para Executar a Exclusão", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        If DataGridItens.IsCurrentCellInEditMode Then
            Exit Sub
        End If
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Não Existem Nota Selecionadas Para Exclusão!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If MsgBox("Deseja Excluir o(s) Registro(s) Selecionado(s) ?", vbQuestion + vbYesNo, "MENSAGEM") = vbNo Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        Dim TS As New TSPED
        Dim Status As String = ""
        Dim Ticket As String = ""

        ' One NF1Entrada instance is reused for every selected note, and its key fields are
        ' reassigned on each pass.
        Dim Registro As New NF1Entrada(MySettingsConnectionStringDB, Identificacao, MySettingsUsuarioLogin)

        For i = 0 To DataGridView1.SelectedRows.Count - 1

            Registro.CaixaEntrada = Identificacao
            Registro.Serie = DataGridView1.SelectedRows(i).Cells("Serie").Value.ToString.Trim
            Registro.Numero = DataGridView1.SelectedRows(i).Cells("Numero").Value.ToString.Trim
            Registro.CNPJCPFEmitente = DataGridView1.SelectedRows(i).Cells("CNPJCPFEmitente").Value.ToString.Trim
            ' Month and year come from the competence picker, not from the note. CStr gives the
            ' month without padding, e.g. "3".
            Registro.Ano = CStr(txtCompetencia.Value.Year)
            Registro.Mes = CStr(txtCompetencia.Value.Month)
            ' ModeloDocumento is set only when a document model is chosen. Otherwise the object
            ' keeps whatever value it already holds.
            If cmbModeloDocumento.Text.Trim.Length > 0 Then
                Registro.ModeloDocumento = cmbModeloDocumento.SelectedValue.ToString.Trim
            End If

            ' Asks TSPED for the note's ticket. The status is returned through the ByRef Status
            ' argument as codes separated by "|".
            Ticket = TS.RetornaNumeroTicketGerado_MOD01(MySettingsConnectionStringDB2, Identificacao, Registro.CNPJCPFEmitente, Registro.Serie, Registro.Numero, Status, CStr(Me.txtCompetencia.Value.Month), CStr(txtCompetencia.Value.Year))

            If Ticket.Trim.Length > 0 Then
                ' If any ticket status contains a 1 or a 2, the whole deletion stops at this note.
                ' Notes deleted earlier in the loop stay deleted.
                If (Status.Replace("|", "")).IndexOf("2") = -1 And (Status.Replace("|", "")).IndexOf("1") = -1 Then
                Else
                    Me.Cursor = Cursors.Default
                    MsgBox("Detectado(s) Ticket(s) Aberto(s) de Nro: " & Ticket & " no Status:" & Status & vbCr & "Processo Interrompido!" & vbCr & "Favor esperar o ticket ser processado, depois Excluir o documento do SPED!", vbExclamation, "MENSGEM")
                    Exit Sub
                End If
            End If
            ' The Finally block restores the cursor on every pass, including the pass that jumps
            ' out after a failed deletion.
            Try
                Registro.ExcluiRegistro()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                ' A failed deletion skips the remaining selected notes and the success message,
                ' but still reaches the refresh below.
                GoTo Atualiza
            Finally
                Me.Cursor = Cursors.Default
            End Try
        Next

        MsgBox("Exclusão Efetuada Com Sucesso", MsgBoxStyle.Exclamation, "MENSAGEM")
        Me.Cursor = Cursors.Default

' Both the success path and the error path end here, so the query is reloaded without the deleted
' notes.
Atualiza:
        '--caso exclua uma nota da entrada, passa para o Refresh recarregar a consulta
        btnRefresh_Click(sender, e)

    End Sub

End Class

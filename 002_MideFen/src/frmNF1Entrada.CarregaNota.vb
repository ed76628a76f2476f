' Loads a stored inbound invoice into the form when a row of the invoice list grid is clicked, and
' keeps some dependent fields consistent. The click handler takes the key (series, number, issuer
' CNPJ/CPF) from the clicked row and builds an NF1Entrada from it. It asks that object to load the
' participant and the invoice data into a DataSet bound to the items grid, then copies each
' property into text boxes, combos and option buttons. The handler shares form state with the rest
' of the class: PerguntarSalvar, Acao, the *Anterior key fields and TSPED. It also calls the UF
' and C113 participant handlers directly. The UF handler switches between city entry and country
' entry, and the item grid handlers clear row errors and call AjustaDadosExcludentes.
Partial Public Class frmNF1Entrada
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        Dim NF As NF1Entrada

        Dim I As Integer
        Dim J As Integer

        ' A click on the column header arrives with RowIndex -1, so there is no invoice to load.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        ' PerguntarSalvar marks unsaved edits. Answering No aborts before anything is cleared, so
        ' the current content survives.
        If PerguntarSalvar = True Then
            If MsgBox("As Informações Digitadas ainda Não Foram Salvas! Deseja Sair Assim Mesmo? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        PerguntarSalvar = False

        Acao = "A"
        Call LimpaTela(sender, e)

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The key comes from the grid row itself. A Nothing cell makes ToString throw, which
            ' goes to the Catch below with the screen already cleared.
            txtSerie.Text = DataGridView1.Rows(e.RowIndex).Cells("Serie").Value.ToString.Trim
            txtNumero.Text = DataGridView1.Rows(e.RowIndex).Cells("Numero").Value.ToString.Trim
            txtCNPJCPFEmitente.Text = DataGridView1.Rows(e.RowIndex).Cells("CNPJCPFEmitente").Value.ToString.Trim

            NF = New NF1Entrada(MySettingsConnectionStringDB, Identificacao, MySettingsUsuarioLogin)

            NF.CaixaEntrada = Identificacao
            NF.Serie = txtSerie.Text
            NF.Numero = txtNumero.Text
            NF.CNPJCPFEmitente = txtCNPJCPFEmitente.Text

            ' Saved before NF reloads and reformats these fields, so they hold the key exactly as
            ' it appeared in the grid row.
            SerieAnterior = txtSerie.Text
            NumeroAnterior = txtNumero.Text
            CNPJCPFEmitenteAnterior = txtCNPJCPFEmitente.Text

            NF.CnpjCpf = txtCNPJCPFEmitente.Text

            ' The NF1Entrada properties read from here on are read only after SelectParticipante
            ' and PopulaDadosGeralNF have run.
            NF.SelectParticipante()

            ParticipanteSimplesNacional = NF.RegimeTributario

            ' The item columns are created before the DataSet is bound, and DataMember must name
            ' the "TabItens" table filled by PopulaDadosGeralNF.
            Call NF.CriaColunasDataGridItens(DataGridItens)

            Dim ds As New DataSet

            NF.PopulaDadosGeralNF(ds)

            DataGridItens.DataSource = ds
            DataGridItens.DataMember = "TabItens"

            txtDataEmissao.Text = NF.DataEmissao

            txtDataEntradaSaida.Text = NF.DataEntradaSaida
            ' Entry wins if both flags are true, and neither option changes if both are false. The
            ' CheckedChanged handlers are called directly so their logic runs even when Checked
            ' was already true and no event fires.
            If NF.TipoEntrada = True Then
                optE.Checked = True
                optE_CheckedChanged(sender, e)
            ElseIf NF.TipoSaida = True Then
                optS.Checked = True
                optS_CheckedChanged(sender, e)
            End If

            If Me.TSPED = "S" Then
                grpTpNF.Enabled = False
            End If

            txtDataEntradaSaidaApuracao.Text = NF.DataEntradaSaidaApuracao

            txtSerie.Text = NF.Serie
            ' Zero-pads the number to eight digits, so "123" becomes "00000123". Val returns 0 for
            ' non-numeric text, which gives "00000000".
            txtNumero.Text = Format(Val(NF.Numero), "00000000")

            ' CDate throws on a value that is not a date. That jumps to the Catch and leaves every
            ' field after this point unfilled.
            txtDataEmissao.Value = CDate(NF.DataEmissao)
            txtDataEntradaSaida.Text = NF.DataEntradaSaida

            ' FindString selects the first item that starts with the given text, or -1 (no
            ' selection) when none does.
            cmbCFOP.SelectedIndex = cmbCFOP.FindString(NF.CFOP)
            cmbModeloDocumento.SelectedValue = NF.ModeloDocumento

            ' The column is hidden first, so it is visible only for model "06" with LiminarEnergia
            ' set.
            DataGridItens.Columns("LiminarEnergia").Visible = False
            If NF.ModeloDocumento = "06" And LiminarEnergia = True Then
                DataGridItens.Columns("LiminarEnergia").Visible = True
            End If

            cmbNaturezaOperacao.SelectedIndex = cmbNaturezaOperacao.FindString(NF.NaturezaOperacao.Trim)

            ' A nature of operation missing from the list is still shown, as free text in the
            ' combo.
            If cmbNaturezaOperacao.SelectedIndex = -1 Then
                cmbNaturezaOperacao.Text = NF.NaturezaOperacao.Trim
            End If

            ' Items match on their first two characters, so an item beginning "01" matches code
            ' "01". With no match, the selection stays as LimpaTela left it.
            For I = 0 To cmbCOD_CONS.Items.Count - 1
                If Mid(cmbCOD_CONS.Items(I).ToString, 1, 2) = NF.C500_COD_CONS Then
                    cmbCOD_CONS.SelectedIndex = I
                    Exit For
                End If
            Next

            cmbIND_FRT.SelectedIndex = cmbIND_FRT.FindString(NF.EmitenteTransp)

            ' optI is the fallback when ComandoNFP is not R, C or N.
            optI.Checked = True

            If NF.ComandoNFP = "R" Then
                optR.Checked = True
            ElseIf NF.ComandoNFP = "C" Then
                optC.Checked = True
            ElseIf NF.ComandoNFP = "N" Then
                optN.Checked = True
            End If

            txtMotivoCancelamento.Text = NF.MotivoCancelamento

            txtCondicaoPagto.Text = NF.CondicaoPagto

            ' À vista is the default. "1" selects prazo, "2" selects outros, and any other value
            ' keeps à vista.
            optAvista.Checked = True
            If NF.IndicadorPagto = "1" Then
                optPrazo.Checked = True
            ElseIf NF.IndicadorPagto = "2" Then
                optOutros.Checked = True
            End If

            txtCNPJCPFEmitente.Text = NF.CNPJCPFEmitente
            txtCnpjCpf.Text = NF.CnpjCpf

            If Me.TSPED = "S" Then
                txtCnpjCpf.Enabled = False
                txtCnpjCpf.ReadOnly = True

                cmdConsultaParticipante.Enabled = False
            End If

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
            txtIESubst.Text = NF.IESubst
            cmbUF.SelectedValue = NF.UF

            txtSuframa.Text = NF.Suframa
            ' Called directly so the city and country fields follow the UF just set. For any UF
            ' other than "EX", this overwrites the country code and name loaded from NF a few
            ' lines above.
            Call cmbUF_SelectedIndexChanged(sender, e)



            txtValorFrete.Text = NF.ValorFrete
            txtValorSeguro.Text = NF.ValorSeguro
            txtValorOutras.Text = NF.ValorOutras
            txtDesconto.Text = NF.Desconto

            txtBaseIRRF.Text = NF.BaseIRRF
            txtValorRetidoIRRF.Text = NF.ValorRetidoIRRF
            txtValorRetidoPIS.Text = NF.ValorRetidoPIS
            txtValorRetidoCOFINS.Text = NF.ValorRetidoCOFINS
            txtValorRetidoCSLL.Text = NF.ValorRetidoCSLL
            txtBaseRetidoPrev.Text = NF.BaseRetidoPrev
            txtValorRetidoPrev.Text = NF.ValorRetidoPrev

            txtBaseICMS.Text = NF.BaseICMS
            txtBaseICMSSubs.Text = NF.BaseICMSSubs
            txtValorICMS.Text = NF.ValorICMS
            txtValorICMSSubs.Text = NF.ValorICMSSubs

            txtTotalProduto.Text = NF.TotalProduto
            txtTotalIPI.Text = NF.TotalIPI

            txtTotalPIS.Text = NF.TotalPIS
            txtTotalCOFINS.Text = NF.TotalCOFINS

            txtTotalServicos.Text = NF.TotalServicos
            txtValorISS.Text = NF.ValorISS
            txtTotalPISServicos.Text = NF.TotalPISServicos
            txtTotalCOFINSServicos.Text = NF.TotalCOFINSServicos


            txtValorTotal.Text = NF.ValorTotal
            txtVlrTotalManual.Text = NF.ValorTotalManual

            txtTransportador.Text = NF.Transportador
            txtEnderecoTransp.Text = NF.EnderecoTransp
            txtUFTransp.Text = NF.UFTransp
            txtPlacaTransp.Text = NF.PlacaTransp
            txtUFPlaca.Text = NF.UFPlaca
            txtANTTPlaca.Text = NF.ANTTPlaca
            txtCGCTransp.Text = NF.CGCTransp
            txtIETransp.Text = NF.IETransp
            txtCidadeTransp.Text = NF.CidadeTransp
            txtQtdeVolume.Text = NF.QtdeVolume
            txtNumeroVolume.Text = NF.NumeroVolume
            txtEspecieVolume.Text = NF.EspecieVolume
            txtPesoLiquido.Text = NF.PesoLiquido
            txtPesoBruto.Text = NF.PesoBruto
            txtMarcaVolume.Text = NF.MarcaVolume

            cmbC112_COD_DA.SelectedIndex = cmbC112_COD_DA.FindString(NF.C112_COD_DA.Trim)
            cmbC112_UF.SelectedIndex = cmbC112_UF.FindString(NF.C112_UF.Trim)
            txtC112_NUM_DA.Text = NF.C112_NUM_DA
            txtC112_DT_VCTO.Text = NF.C112_DT_VCTO
            txtC112_DT_PGTO.Text = NF.C112_DT_PGTO
            txtC112_VL_DA.Text = NF.C112_VL_DA
            txtC112_COD_AUT.Text = NF.C112_COD_AUT

            txtObsFisco.Text = NF.ObsFisco
            'TEC13MAR2011
            txtCodObsFisco.Text = NF.CodObsFisco

            txtObsContribuinte.Text = NF.ObsContribuinte

            'INÍCIO 01 DE ABRIL DE 2015 - INSERÇÃO DO REGISTRO C113
            If NF.C113_IND_OPER = "0" Then
                optC113_IND_OPER_E.Checked = True
            ElseIf NF.C113_IND_OPER = "1" Then
                optC113_IND_OPER_S.Checked = True
            End If
            If NF.C113_IND_EMIT = "0" Then
                optC113_IND_EMIT_P.Checked = True
            ElseIf NF.C113_IND_EMIT = "1" Then
                optC113_IND_EMIT_T.Checked = True
            End If
            For I = 0 To cmbC113_COD_MOD.Items.Count - 1
                If Mid(cmbC113_COD_MOD.Items(I).ToString, 1, 2) = NF.C113_COD_MOD Then
                    cmbC113_COD_MOD.SelectedIndex = I
                    Exit For
                End If
            Next
            txtC113_COD_PART.Text = NF.C113_COD_PART
            ' Runs the same lookup the C113 participant field performs when it loses focus, using
            ' the code just loaded.
            txtCOD_PART_LostFocus(sender, e)
            txtC113_SER.Text = NF.C113_SER
            txtC113_SUB.Text = NF.C113_SUB
            txtC113_NUM_DOC.Text = NF.C113_NUM_DOC
            ' A blank document date is not assigned, so the control keeps the value LimpaTela gave
            ' it.
            If NF.C113_DT_DOC.Trim.Length <> 0 Then
                txtC113_DT_DOC.Text = NF.C113_DT_DOC
            End If
            'FIM 01 DE ABRIL DE 2015 - INSERÇÃO DO REGISTRO C113

            txtFaturas.Text = NF.Faturas
            'TEC21FEV2011
            Funcoes.FaturaFormataDataGridFaturas(DataGridFaturas, txtFaturas.Text)
            Call CongelaColunas()

            Dim vLogAlteracao As String

            vLogAlteracao = NF.LogAlteracao
            FaturaFormataDataGridLogs(dtgLogs, vLogAlteracao)

            ' Each item's ISSQN tax situation code is replaced by its description. A Nothing cell
            ' in that column throws and ends the load.
            For J = 0 To DataGridItens.Rows.Count - 1
                DataGridItens.Rows(J).Cells("SitTribISSQN").Value = RetornoDescricaoSitTribISSQN(DataGridItens.Rows(J).Cells("SitTribISSQN").Value.ToString.Trim)
            Next
            FormataDataGridItens()
        Catch ex As Exception
            MsgBox("Mensagem do Processamento: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Finally
            Me.Cursor = Cursors.Default

        End Try

        ' Outside the Try, so the key fields are locked even when loading failed.
        txtCNPJCPFEmitente.ReadOnly = True
        txtSerie.ReadOnly = True
        txtNumero.ReadOnly = True

    End Sub

    Private Sub cmbUF_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUF.SelectedIndexChanged
        ' Default state: city fields editable, country fields locked.
        txtCodigoCidade.Enabled = True
        txtCidade.Enabled = True
        txtCodigoPais.Enabled = False
        txtPais.Enabled = False

        'TEC29JAN2019
        If cmbUF.Text = "EX" Then
            ' For UF "EX", the city gets fixed values and is locked, and the country is unlocked
            ' for entry.
            txtCodigoCidade.Text = "9999999"
            txtCidade.Text = "EXTERIOR"
            txtCodigoCidade.Enabled = False
            txtCidade.Enabled = False

            txtCodigoPais.Enabled = True
            txtPais.Enabled = True

        Else
            ' Any other UF forces fixed country values, replacing whatever the fields held.
            txtCodigoPais.Text = "1058"
            txtPais.Text = "Brasil"

        End If

    End Sub

    'TEC06AGO2012
    Private Sub DataGridItens_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridItens.CellEndEdit
        ' Removes the error text of the whole row once editing of one of its cells ends.
        DataGridItens.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    'TEC06AGO2012
    Private Sub DataGridItens_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridItens.CellEnter
        ' Runs on every cell entered in the items grid, not only on particular columns.
        Call AjustaDadosExcludentes()
    End Sub

End Class

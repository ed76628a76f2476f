' Loads the product picked in the products grid into the form, starts a blank or pre-filled new
' product, and clears row error text in two editable grids. On row entry the form clears itself
' and picks the SPED connection string, with the origin string used in background mode. It asks
' Produtos for a DataSet, copies the first Produtos row into the text boxes, checkboxes and
' combos, and binds the EAN, R0205 and atomic-product grids to the same DataSet. It then loads
' taxes, sets which controls are enabled from EfetivamenteTemPRD and RegimeTributario, and looks
' up a Via Plan1 change marker. The new-product handler reuses LimpaTela and, when
' AtalhoNCMFabricante is set, can fill fields from the Atalho values.
Imports RalvaNia
Imports System.Data.OleDb
Imports System.ComponentModel

Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    Private Sub dtgProdutos_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgProdutos.RowEnter

        ' A negative index means no data row, so nothing is loaded.
        If e.RowIndex < 0 Then Exit Sub
        ' While the referential box holds exactly 12345678.999 the selected row is not loaded, and
        ' the form keeps what it shows.
        If txtProdutoReferencialSPED.Text.Trim = "12345678.999" Then Exit Sub
        lblViaPlan.Visible = False
        ' A grid with only two columns is not read for a product, though lblViaPlan has already
        ' been hidden above.
        If dtgProdutos.Columns.Count = 2 Then Exit Sub

        ProdutoReferencialSPED = txtProdutoReferencialSPED.Text.Trim 'Precisamos para passar para os candidatos da tela ImprimeBulaSPED2 - Pois a buca é feita pelo PRD.

        ' The form is cleared before the lookup, so an empty result below leaves a blank form
        ' rather than the previous product.
        LimpaTela(sender, e)

        Dim SCon As String
        SCon = ConnectionStringSPED

        If modoBackground And ConnectionStringSPEDOrigem.Length > 0 Then SCon = ConnectionStringSPEDOrigem

        Dim select1 As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, SCon)

        Dim ds1 As New DataSet, msgerro As String = ""
        ' The key is the trimmed Produto cell of the entered row, so the grid must have a column
        ' named Produto.
        Dim produto1 As String = dtgProdutos.Rows(e.RowIndex).Cells("Produto").Value.ToString.Trim()

        ' Fills ds1 with the tables read below: Produtos, ProdutosCB, R0205 and ProdutosAtomicos.
        ' CarregaImpostos is given ds1 later, and ProdutosFederal is read after that.
        select1.SelectRegistroCompleto("L", ds1, produto1, IndAtiv, txtDataReferencia.Value, Me.CaixaEntrada, VincularCaixaEntradaProdutosCB, msgerro, IndAtiv1, IndAtiv2, ProdutoReferencialSPED, RegimeEspecialICMS, RegimeEspecialICMSDePara, RegimeEspecialICMS2, RegimeBenefEspICMS, CaixaEntradaUF)

        ' With no matching row the handler stops and leaves the form cleared with no buttons
        ' re-enabled.
        If ds1.Tables("Produtos").Rows.Count = 0 Then Exit Sub

        txtProduto.Text = ds1.Tables("Produtos").Rows(0)("Produto").ToString.Trim
        ' An existing product's code is locked; btnNovo and background mode make it editable
        ' again.
        txtProduto.ReadOnly = True
        txtCB.Text = ds1.Tables("Produtos").Rows(0)("CB").ToString.Trim
        ' ReferencialAnterior keeps the stored referential so later code can compare it with what
        ' the user types.
        If EfetivamenteTemPRD Then
            txtProdutoReferencialSPED.Text = ds1.Tables("Produtos").Rows(0)("ProdutoReferencialSPED").ToString.Trim
            ReferencialAnterior = ds1.Tables("Produtos").Rows(0)("ProdutoReferencialSPED").ToString.Trim
        Else
            chkNaoSincBuffer.Checked = True
        End If
        txtArmazemSped.Text = ds1.Tables("Produtos").Rows(0)("ArmazemSped").ToString.Trim

        lblJaUsadoSPED.Text = "Já usado SPED:"
        If ds1.Tables("Produtos").Rows(0)("flagJaUsadoSPED").ToString.Trim = "N" Then lblJaUsadoSPED.Text = "Já usado SPED: NÃO" Else If ds1.Tables("Produtos").Rows(0)("flagJaUsadoSPED").ToString.Trim = "S" Then lblJaUsadoSPED.Text = "Já usado SPED: SIM"

        chkFormulacaoDireta.Checked = IIf(ds1.Tables("Produtos").Rows(0)("FormulacaoDireta").ToString.Trim = "S", True, False)

        chkDesativado.Checked = IIf(ds1.Tables("Produtos").Rows(0)("Desativado").ToString.Trim = "S", True, False)

        ' This assignment overwrites the one made above from the PRD test, which is why the block
        ' below forces the box checked again when there is no PRD.
        chkNaoSincBuffer.Checked = IIf(ds1.Tables("Produtos").Rows(0)("NaoSincBuffer").ToString.Trim = "S", True, False)
        If EfetivamenteTemPRD Then
            chkNaoSincBuffer.Enabled = True
        Else
            chkNaoSincBuffer.Checked = True
            chkNaoSincBuffer.Enabled = False
        End If
        chkIgnorarDivergICMS.Checked = IIf(ds1.Tables("Produtos").Rows(0)("IgnorarDivergICMS").ToString.Trim = "S", True, False)
        chkIgnorarDivergICMS.Enabled = True

        txtDescricao.Text = ds1.Tables("Produtos").Rows(0)("Descricao").ToString.Trim
        txtApelido.Text = ds1.Tables("Produtos").Rows(0)("Apelido").ToString.Trim
        txtLogEntrega.Text = ds1.Tables("Produtos").Rows(0)("LogEntrega").ToString.Trim
        ' P and C are the two revision states that raise the NCM alert; any other value leaves the
        ' label as LimpaTela set it.
        If ds1.Tables("Produtos").Rows(0)("RevisaoDivergRespostaSolucao").ToString.Trim = "P" Then
            lblAlertaDivergenciaNCM.Text = "Revisão de NCM deste Produto com a Industria produziu divergência aguardando usuário"
            lblAlertaDivergenciaNCM.Visible = True
        End If
        If ds1.Tables("Produtos").Rows(0)("RevisaoDivergRespostaSolucao").ToString.Trim = "C" Then
            lblAlertaDivergenciaNCM.Text = "Produto Inserido via Template Possui EAN e necessita Criticar NCM na Revisão (Passo 7)"
            lblAlertaDivergenciaNCM.Visible = True
        End If

        ' Commas are turned into dots before MyVal, and the result is shown with two decimals,
        ' e.g. a value read as 3.5 shows as 3.50.
        txtValorRefVenda.Text = Format(MyVal(ds1.Tables("Produtos").Rows(0)("ValorRefVenda").ToString.Trim.Replace(",", ".")), "#0.00")
        txtQtdeUnitICMSValorPauta.Text = Format(MyVal(ds1.Tables("Produtos").Rows(0)("QtdeUnitICMSValorPauta").ToString.Trim.Replace(",", ".")), "#0.0000")

        txtProdutoRegistroSped.Text = ds1.Tables("Produtos").Rows(0)("ProdutoRegistroSped").ToString.Trim
        txtDescricaoFiscal.Text = ds1.Tables("Produtos").Rows(0)("DescricaoFiscal").ToString.Trim
        txtUnidadeEstoque.Text = ds1.Tables("Produtos").Rows(0)("UnidadeEstoque").ToString.Trim
        ' This field is formatted to six decimals, e.g. a factor of 1 becomes 1,000000 under a
        ' comma-decimal culture.
        txtFatorConvComercial.Text = Format(MyVal(ds1.Tables("Produtos").Rows(0)("FatorConvComercial").ToString.Trim.Replace(".", ",")), "#0.000000")
        txtUnidadeComercial.Text = ds1.Tables("Produtos").Rows(0)("UnidadeComercial").ToString.Trim

        ' The chapter text is set first and its change handler is called next, before the item
        ' text is assigned on the following line.
        cmbNCMCapitulo.Text = ds1.Tables("Produtos").Rows(0)("Capitulo").ToString.Trim & " - " & ds1.Tables("Produtos").Rows(0)("DescNCMCapitulo").ToString.Trim
        cmbNCMCapitulo_SelectedIndexChanged(sender, e)

        cmbNCMItem.Text = ds1.Tables("Produtos").Rows(0)("item").ToString.Trim & " - " & ds1.Tables("Produtos").Rows(0)("DescNCMItem").ToString.Trim

        ' When the record has no item, chapter and item are found from the referential: for
        ' 27101932, characters 1-4 give 2710 for the chapter and 5-8 give 1932 for the item.
        If (cmbNCMItem.Text = " - ") And (txtProdutoReferencialSPED.Text.Trim.Length > 0) And Not (txtProdutoReferencialSPED.Text = "12345678.999") Then
            cmbNCMCapitulo.SelectedIndex = cmbNCMCapitulo.FindString(Mid(txtProdutoReferencialSPED.Text.Trim, 1, 4))
            cmbNCMItem.SelectedIndex = cmbNCMItem.FindString(Mid(txtProdutoReferencialSPED.Text.Trim, 5, 4))
        End If


        If Not ds1.Tables("Produtos").Rows(0)("TipoItem").ToString.Trim = "" Then
            cmbTipoItem.SelectedValue = ds1.Tables("Produtos").Rows(0)("TipoItem").ToString.Trim
        Else
            ' A blank TipoItem clears the combo instead of leaving the previous selection.
            cmbTipoItem.SelectedIndex = -1
        End If
        chkflagCombustivel.Checked = IIf(ds1.Tables("Produtos").Rows(0)("flagCombustivel").ToString.Trim = "S", True, False)
        chkBloqueadoImpSPED.Checked = IIf(ds1.Tables("Produtos").Rows(0)("BloqueadoImpSPED").ToString.Trim = "S", True, False)

        chkProdutoEssencial.Checked = IIf(ds1.Tables("Produtos").Rows(0)("ProdutoEssencial").ToString.Trim = "S", True, False)
        chkProdInsConsICMS.Checked = IIf(ds1.Tables("Produtos").Rows(0)("ProdutoInsumoConsumoCreditoICMS").ToString.Trim = "S", True, False)

        ' Only RJ and MG show the special-benefit checkbox, and only MG also shows its button;
        ' other states force it unchecked and hidden.
        If UF.ToString = "RJ" Then
            chkBeneficioEspecial.Checked = IIf(ds1.Tables("Produtos").Rows(0)("BeneficioEspecial").ToString.Trim = "S", True, False)
            chkBeneficioEspecial.Visible = True
            bntBeneficioEspecial.Visible = False
        ElseIf UF.ToString = "MG" Then
            chkBeneficioEspecial.Checked = IIf(ds1.Tables("Produtos").Rows(0)("BeneficioEspecial").ToString.Trim = "S", True, False)
            chkBeneficioEspecial.Visible = True
            bntBeneficioEspecial.Visible = True
        Else
            chkBeneficioEspecial.Checked = False
            chkBeneficioEspecial.Visible = False
            bntBeneficioEspecial.Visible = False
        End If

        Dim cProdANP As String = ds1.Tables("Produtos").Rows(0)("cProdANP").ToString.Trim
        If cProdANP.Trim.Length <> 0 Then
            ' Entries are split on the pipe and their second part is compared with cProdANP; index
            ' 0 is skipped, so the first entry is never matched.
            For i = 1 To Me.cmbProdANP.Items.Count - 1
                If Me.cmbProdANP.Items(i).ToString.Trim.Split("|")(1).Trim = cProdANP Then
                    cmbProdANP.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

        txtCodigoServico.Text = ds1.Tables("Produtos").Rows(0)("CodigoServico").ToString.Trim
        txtCodigoServicoPrestados.Text = ds1.Tables("Produtos").Rows(0)("CodigoServicoPrestados").ToString.Trim

        txtOrigemMercadoria.Text = ds1.Tables("Produtos").Rows(0)("OrigemMercadoria").ToString.Trim


        ' SelectedValue matches against the combo's value member, so a code not in its list does
        ' not select any entry.
        cmbIndicadorPropriedade.SelectedValue = ds1.Tables("Produtos").Rows(0)("IndicadorPropriedade").ToString.Trim
        txtCnpjCpfPropriedade.Text = ds1.Tables("Produtos").Rows(0)("CnpjCpfPropriedade").ToString.Trim
        txtContaContabil.Text = ds1.Tables("Produtos").Rows(0)("ContaContabil").ToString.Trim
        txtContaContabilEntradas.Text = ds1.Tables("Produtos").Rows(0)("ContaContabilEntradas").ToString.Trim
        cmbGeneroItem.SelectedValue = ds1.Tables("Produtos").Rows(0)("GeneroItem").ToString.Trim

        txtEX_IPI.Text = ds1.Tables("Produtos").Rows(0)("EX_IPI").ToString.Trim
        ' The same EX_IPI value fills all three boxes.
        txtEX_IPI_1.Text = ds1.Tables("Produtos").Rows(0)("EX_IPI").ToString.Trim
        txtEX_IPI_2.Text = ds1.Tables("Produtos").Rows(0)("EX_IPI").ToString.Trim

        ' Only S sets these flags; a blank or other value leaves the checkbox as it already was.
        If Not ds1.Tables("Produtos").Rows(0)("FlagControlaEstoque").ToString.Trim.Length = 0 Then
            If ds1.Tables("Produtos").Rows(0)("FlagControlaEstoque").ToString.Trim = "S" Then cbFlagControlaEstoque.Checked = True
        End If

        If Not ds1.Tables("Produtos").Rows(0)("FlagGenerico").ToString.Trim.Length = 0 Then
            If ds1.Tables("Produtos").Rows(0)("FlagGenerico").ToString.Trim = "S" Then cbFlagGenerico.Checked = True
        End If

        'Seleciona Department
        For i = 0 To cmbDepartamento.Items.Count - 1
            ' Each entry is split on hyphens and its last piece is compared with the stored code,
            ' e.g. Bebidas-12 matches Departamento 12. The same pattern is used for the four
            ' combos below.
            If cmbDepartamento.Items(i).ToString.Split("-")(cmbDepartamento.Items(i).ToString.Split("-").Length - 1) = ds1.Tables("Produtos").Rows(0)("Departamento").ToString.Trim Then
                cmbDepartamento.SelectedIndex = i
                Exit For
            End If
        Next

        'Seleciona Setor
        For i = 0 To cmbSetor.Items.Count - 1
            If cmbSetor.Items(i).ToString.Split("-")(cmbSetor.Items(i).ToString.Split("-").Length - 1) = ds1.Tables("Produtos").Rows(0)("Setor").ToString.Trim Then
                cmbSetor.SelectedIndex = i
                Exit For
            End If
        Next

        'Seleciona Familia
        For i = 0 To cmbFamilia.Items.Count - 1
            If cmbFamilia.Items(i).ToString.Split("-")(cmbFamilia.Items(i).ToString.Split("-").Length - 1) = ds1.Tables("Produtos").Rows(0)("Familia").ToString.Trim Then
                cmbFamilia.SelectedIndex = i
                Exit For
            End If
        Next

        'Seleciona Grupo
        For i = 0 To cmbGrupo.Items.Count - 1
            If cmbGrupo.Items(i).ToString.Split("-")(cmbGrupo.Items(i).ToString.Split("-").Length - 1) = ds1.Tables("Produtos").Rows(0)("Grupo").ToString.Trim Then
                cmbGrupo.SelectedIndex = i
                Exit For
            End If
        Next


        'Seleciona Subgrupo
        For i = 0 To cmbSubGrupo.Items.Count - 1
            If cmbSubGrupo.Items(i).ToString.Split("-")(cmbSubGrupo.Items(i).ToString.Split("-").Length - 1) = ds1.Tables("Produtos").Rows(0)("SubGrupo").ToString.Trim Then
                cmbSubGrupo.SelectedIndex = i
                Exit For
            End If
        Next


        ' The old-NCM warning, and its message box, appear only when no divergence alert was
        ' raised above.
        If Not lblAlertaDivergenciaNCM.Visible Then
            If ds1.Tables("Produtos").Rows(0)("flagNCMAnt").ToString.Trim = "S" Then
                lblAlertaNCMAntigo.Visible = True
                MsgBox("ALERTA: NCM e Referencial Antigos a Vigência Atual", MsgBoxStyle.Exclamation, "MENSAGEM")
            Else
                lblAlertaNCMAntigo.Visible = False
                lblProdutoReferencialSPED.ForeColor = txtDescricao.ForeColor
            End If
        End If

        ' All three grids bind to the same DataSet and differ only in DataMember.
        dtgEAN.DataSource = ds1
        dtgEAN.DataMember = "ProdutosCB"
        FormataDataGridEAN()


        dtg0205.DataSource = ds1
        dtg0205.DataMember = "R0205"
        ' The R0205 grid is formatted only when it has rows.
        If dtg0205.RowCount > 0 Then FormataDataGridR0205()


        dtgProdutosAtomicos.DataSource = ds1
        dtgProdutosAtomicos.DataMember = "ProdutosAtomicos"
        FormataDataGridProdutosAtomicos()

        txtProdutoRegistroSped.ReadOnly = False

        ' Taxes are loaded after the main fields so that the check below can see ProdutosFederal.
        CarregaImpostos(ds1, msgerro, "L")

        ' With no federal tax rows, the referential is taken again from the product row, replacing
        ' anything set meanwhile.
        If ds1.Tables("ProdutosFederal").Rows.Count = 0 Then
            txtProdutoReferencialSPED.Text = ds1.Tables("Produtos").Rows(0)("ProdutoReferencialSPED").ToString.Trim
        End If

        If dtgIEstadual.Columns.Contains("Produto") Then dtgIEstadual.Columns("Produto").Visible = False

        btnExcluir.Enabled = True
        btnSalvar.Enabled = True
        ' Marks validation as done for the loaded record.
        JaClicouEmValidar = True

        ' In background mode the product code is editable again and the referential Leave logic
        ' runs as if the user had left that box.
        If modoBackground Then
            txtProduto.ReadOnly = False
            Call txtProdutoReferencialSPED_Leave(sender, e)
        End If

        ' The revision fields are enabled only when sync is off; otherwise they are locked, but
        ' btnOrigemNCM stays usable.
        If chkNaoSincBuffer.Checked Then
            HabilitarCamposRevisao(True)
        Else
            HabilitarCamposRevisao(False)
            btnOrigemNCM.Enabled = True
        End If

        'SELECIONA PIS COFINS
        If RegimeTributario = "P" Then
            GpPisPres1.Enabled = True
            GpCofinsPres1.Enabled = True
            GroupBox21.Enabled = False
            GroupBox17.Enabled = False
        ElseIf RegimeTributario = "R" Then
            GpPisPres1.Enabled = False
            GpCofinsPres1.Enabled = False
            GroupBox21.Enabled = True
            GroupBox17.Enabled = True
        Else
            GpPisPres1.Enabled = True
            GpCofinsPres1.Enabled = True
            GroupBox21.Enabled = True
            GroupBox17.Enabled = True
        End If

        txtFase.Text = MontaTutorialPesquisaImportacaoSPED()

        ' A separate connection checks whether the product was last changed through Via Plan1.
        If txtProduto.Text.Trim.Length > 0 Then
            Dim conFiscal As New OleDbConnection
            Dim command As New OleDbCommand
            conFiscal.ConnectionString = ConnectionStringSPED
            command.Connection = conFiscal

            Try
                If conFiscal.State = ConnectionState.Closed Then conFiscal.Open()

                Dim sql As String = "SELECT DataCadastramento,UsuarioAlteracao FROM Produtos WHERE UsuarioAlteracao like '%Via Plan1%'"
                ' OleDb binds ? by position, so the single parameter added next fills it whatever
                ' its name.
                sql = sql & " AND Produto = ?"
                command.Parameters.AddWithValue("@Produto", Me.txtProduto.Text.Trim)
                command.CommandText = sql
                Dim dr As OleDbDataReader = command.ExecuteReader

                If dr.Read Then
                    ' Mid from the 11th character drops a 10-character prefix, e.g. a value
                    ' starting with Via Plan1 and a space leaves just the text after it.
                    lblViaPlan.Text = "Alteração de Referencial Efetuada:" & dr("DataCadastramento").ToString.Trim & " - CPF: " & Mid(dr("UsuarioAlteracao").ToString.Trim, 11) & " - Impostos Possivelmente Desatualizados."
                    lblViaPlan.Visible = True
                End If

                dr.Close()
                If conFiscal.State = ConnectionState.Open Then conFiscal.Close()

            Catch ex As Exception
            Finally
                If conFiscal.State = ConnectionState.Open Then conFiscal.Close()
            End Try
        End If

    End Sub

    Private Sub btnNovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNovo.Click

        ' The historic-database block applies only when the sender is btnNovo itself, so other
        ' callers that pass a different sender skip it.
        Dim jaFezPesquisaDados As Boolean = (EstaServidorHistorico = "S") And (sender.name = "btnNovo")

        If jaFezPesquisaDados Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        LimpaTela(sender, e)

        ' AtalhoNCMFabricante is set when the form is opened from the template, and it enables
        ' pre-filling from the NFe XML item.
        If AtalhoNCMFabricante.Trim.Length <> 0 Then
            'vem do template

            If MsgBox("Deseja Cadastrar Este Novo Item Com o NCM do Fabricante que Consta no Item no XML da NFE ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSGEM") = MsgBoxResult.Yes Then

                'vem do template
                'posiciona capitulo e item conforme referencial
                For i = 0 To Me.cmbNCMCapitulo.Items.Count - 1
                    ' The chapter is the entry whose first four characters match NCM digits 1-4;
                    ' its change handler is run before the item search below.
                    If Mid(cmbNCMCapitulo.Items(i).ToString.Trim, 1, 4) = Mid(AtalhoNCMFabricante.Trim, 1, 4) Then
                        cmbNCMCapitulo.SelectedIndex = i
                        cmbNCMCapitulo_SelectedIndexChanged(sender, e)
                        Exit For
                    End If
                Next

                For i = 0 To cmbNCMItem.Items.Count - 1
                    ' The item is the entry whose first four characters match NCM digits 5-8, e.g.
                    ' 1932 for NCM 27101932.
                    If Mid(cmbNCMItem.Items(i).ToString.Trim, 1, 4) = Mid(AtalhoNCMFabricante.Trim, 5, 4) Then
                        cmbNCMItem.SelectedIndex = i
                        Exit For
                    End If
                Next

                If EfetivamenteTemPRD Then
                    'validacao do ncm
                    If (cmbNCMCapitulo.Text.Trim.Length = 0) Or (cmbNCMItem.Text.Trim.Length = 0) And Not (txtProdutoReferencialSPED.Text = "12345678.999") Then
                        MsgBox("NCM Vindo do XML Não Existe na Tabela de NCM da Base SPED", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Else
                        ' The referential is the two four-character prefixes joined, e.g. chapter
                        ' 2710 and item 1932 give 27101932.
                        txtProdutoReferencialSPED.Text = cmbNCMCapitulo.Text.Trim.Substring(0, 4) & cmbNCMItem.Text.Trim.Substring(0, 4)
                    End If
                End If

                txtCB.Text = AtalhoEANFabricante.Trim
                txtDescricao.Text = AtalhoDescricaoFabricante.Trim
                ' The fiscal description is the first 29 characters of the description.
                txtDescricaoFiscal.Text = Mid(txtDescricao.Text, 1, 29)
                txtUnidadeComercial.Text = AtalhoUnidadeFabricante
                txtUnidadeEstoque.Text = txtUnidadeComercial.Text
                txtFatorConvComercial.Text = "1,000000"

                ' The genre code is the first two characters of the chapter, e.g. 27 for chapter
                ' 2710.
                cmbGeneroItem.SelectedValue = Mid(cmbNCMCapitulo.Text.Trim, 1, 2)
                txtArmazemSped.Text = "01"

            End If

        End If

        If EfetivamenteTemPRD Then
            MsgBox("ATENÇÂO! Informando o Código de Barra primeiro se existir na Coleção da Industria, a descrição, NCM e Referencial de Impostos Podem ser Trazidos automaticamente para a Tela!", MsgBoxStyle.Exclamation, "MENSAGEM")
        End If

        ' A new record can be saved but not deleted, and its code is editable, unlike a record
        ' loaded from the grid.
        btnSalvar.Enabled = True
        btnExcluir.Enabled = False
        txtProduto.ReadOnly = False

    End Sub


    Private Sub dtgIEstadual_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgIEstadual.CellEndEdit

        ' Ending an edit clears any error text on that row, so a marker set by validation goes
        ' away once the user edits the row.
        dtgIEstadual.Rows(e.RowIndex).ErrorText = String.Empty

    End Sub


    Private Sub dtgEAN_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgEAN.CellEndEdit

        dtgEAN.Rows(e.RowIndex).ErrorText = String.Empty

    End Sub

End Class

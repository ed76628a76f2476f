' Handles the product screen's refresh button and any other buttons wired to the same handler. It
' turns the chosen filter entry and filter text into a set of flags, a short search code or an NCM
' prefix, clears the form, then asks a Produtos instance to fill dtgProdutos. LimpaTela resets the
' detail controls, grids and form-level flags before each load, and hands the tax tabs to
' LimpaTelaImpostos. Both clearing routines branch on the form field EfetivamenteTemPRD: when True
' the base tax controls are locked, and when False the EAN and state-exemption grid columns are
' rebuilt through Produtos. After loading, the first row is selected and the row-enter handler is
' called directly so the detail controls show that product.
Imports System.Windows.Forms
Imports TORROREXCripto

Imports System.Math
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports System.Xml.Xsl
Imports System.Web.Services
Imports System.Web.Services.Protocols

Imports RestSharp

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form


#Region "Procedimentos"

    ''' <summary>
    ''' Reads sender.name late-bound, so any control wired to this handler must expose a Name. The
    ''' two verification buttons are recognised by name before the combo is looked at, so they take
    ''' precedence over whatever filter entry is selected.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        Dim oProdutos As Produtos

        ' Counts the filter texts supplied; the text-filter branch goes on only when this ends at
        ' exactly 1.
        Dim QtdeUsosTrechoWHERE As Integer = 0
        ' Short code handed to PopulaGridProduto saying which column the text filter targets. It
        ' stays empty for the bracketed special entries and for NCM searches.
        Dim UsoTrechoWHERE As String = ""

        ' The ElseIf chain picks a single branch, so at most one of these flags is set. Each flag
        ' is passed straight through to PopulaGridProduto.
        Dim TrazerItemsSemRefImpostos As Boolean = False
        Dim Gerar_Startup As Boolean = False
        Dim TrazerItemsSemImpostoFederal As Boolean = False
        Dim TrazerItemSemImpostoSefaz As Boolean = False
        Dim Trazer_Desativados As Boolean = False
        Dim TrazerItemsPLUdifCodEscSped As Boolean = False
        Dim TrazerItemsEANsRelacionados As Boolean = False
        Dim TrazerItemsTipoItemBranco As Boolean = False
        Dim TrazerItemsSemContaContabil As Boolean = False
        Dim TrazerItemsSemContaContabilEntradas As Boolean = False
        Dim TrazerItemsEANsBranco As Boolean = False

        Dim Trazer_CEST As Boolean = False
        Dim Trazer_Genero_Item As Boolean = False
        Dim Trazer_EANs_Invalidos As Boolean = False

        ' These two flags are set from the clicked button's name rather than from the combo, and
        ' are also passed to PopulaGridProduto.
        Dim btnVerificarCBNaoNumerico As Boolean = False
        Dim btnVerificarProdutoComCBDuplicado As Boolean = False

        ' Holds the NCM prefix only for '<NCM>' searches of two or more characters; otherwise it
        ' stays empty.
        Dim NCMFiltro As String = ""

        'Só traz Produtos Genéricos NACIONAIS (0,3,4) 
        Dim TrazerItemsSemOrigemMercPreenchidaIgual0ou3ou4 As Boolean = False


        If sender.name = "btnVerificarCBNaoNumerico" Then
            btnVerificarCBNaoNumerico = True

        ElseIf sender.name = "btnVerificarProdutoComCBDuplicado" Then
            btnVerificarProdutoComCBDuplicado = True

        ElseIf cmbFiltroProduto.Text = "<sem ref. impostos>" Then
            ' Bracketed entries select a predefined listing and skip all the filter-text
            ' validation below. Any text left in txtFiltroProduto is still passed along in the
            ' call.
            TrazerItemsSemRefImpostos = True

        ElseIf cmbFiltroProduto.Text = "<gerar startup>" Then
            Gerar_Startup = True

        ElseIf cmbFiltroProduto.Text = "<sem imposto federal>" Then
            TrazerItemsSemImpostoFederal = True

        ElseIf cmbFiltroProduto.Text = "<sem imposto sefaz>" Then
            TrazerItemSemImpostoSefaz = True

        ElseIf cmbFiltroProduto.Text = "<somente desativados>" Then
            Trazer_Desativados = True

        ElseIf cmbFiltroProduto.Text = "<PLU dif. Código Escrit. Sped>" Then
            TrazerItemsPLUdifCodEscSped = True


        ElseIf cmbFiltroProduto.Text = "<EANs Relacionados>" Then
            TrazerItemsEANsRelacionados = True


        ElseIf cmbFiltroProduto.Text = "CEST:" Then
            ' 'CEST:' is matched here, ahead of the text-filter branch, so it never receives a
            ' search code or goes through the filter count.
            Trazer_CEST = True

        ElseIf cmbFiltroProduto.Text = "<Tipo Item Branco>" Then
            TrazerItemsTipoItemBranco = True

        ElseIf cmbFiltroProduto.Text = "<Genero Item Divergente>" Then
            Trazer_Genero_Item = True

        ElseIf cmbFiltroProduto.Text = "<EANs Inválidos>" Then
            Trazer_EANs_Invalidos = True

        ElseIf cmbFiltroProduto.Text = "<Todos>" Then
            If MsgBox("Deseja Trazer Todos os Registros Sem Nenhum Filtro?", 4 + 32, "MENSAGEM") = vbNo Then
                Exit Sub
            End If
            ' 0 + 64 shows an information box; the load continues once it is dismissed.
            MsgBox("Essa operação poderá demorar muitos minutos dependendo do tamanho do Cadastro, Relacionamentos e velocidade Conexão", 0 + 64, "MENSAGEM")

        ElseIf cmbFiltroProduto.Text = "<sem conta contabil saídas>" Then
            TrazerItemsSemContaContabil = True

        ElseIf cmbFiltroProduto.Text = "<sem conta contabil entradas>" Then
            TrazerItemsSemContaContabilEntradas = True

        ElseIf cmbFiltroProduto.Text = "<EANs em Branco>" Then
            TrazerItemsEANsBranco = True

        Else

            ' 'Origem Mercadoria:' raises its flag but still goes through the text-filter
            ' validation below. Its label is not in the code list, so it gets code 'E', and with
            ' an empty text box it stops at 'Nenhum Filtro Informado'.
            If cmbFiltroProduto.Text = "Origem Mercadoria:" Then
                TrazerItemsSemOrigemMercPreenchidaIgual0ou3ou4 = True
            End If

            ' Any non-NCM label with text counts as one filter and picks a code. For example,
            ' 'Parte Descrição:' with text 'oleo' gives count 1 and code 'D'.
            If txtFiltroProduto.Text.Trim.Length <> 0 And cmbFiltroProduto.Text <> "<NCM>" Then
                QtdeUsosTrechoWHERE += 1


                If cmbFiltroProduto.Text = "Código Padrão (PLU):" Then
                    UsoTrechoWHERE = "P"

                ElseIf cmbFiltroProduto.Text = "Parte Apelido:" Then
                    UsoTrechoWHERE = "A"

                ElseIf cmbFiltroProduto.Text = "Parte Descrição:" Then
                    UsoTrechoWHERE = "D"

                ElseIf cmbFiltroProduto.Text = "Código Escrit. SPED:" Then
                    UsoTrechoWHERE = "S"

                ElseIf cmbFiltroProduto.Text = "Tipo do Item:" Then
                    UsoTrechoWHERE = "T"

                ElseIf cmbFiltroProduto.Text = "Conta Contábil Entradas:" Then
                    UsoTrechoWHERE = "CCE"

                ElseIf cmbFiltroProduto.Text = "Conta Contábil Saídas:" Then
                    UsoTrechoWHERE = "CCS"

                Else
                    ' Fallback for every label not listed above, including 'Origem Mercadoria:'.
                    UsoTrechoWHERE = "E"
                End If

            End If

            ' An NCM search counts as a filter but leaves UsoTrechoWHERE empty, because the code
            ' block above excluded '<NCM>'.
            If txtFiltroProduto.Text.Trim.Length <> 0 And cmbFiltroProduto.SelectedItem = "<NCM>" Then
                QtdeUsosTrechoWHERE += 1
            End If

            ' 0 + 48 shows a warning icon. LimpaTela has not run yet, so the screen keeps its
            ' current contents when this exits.
            If QtdeUsosTrechoWHERE = 0 Then
                MsgBox("Nenhum Filtro Informado", 0 + 48, "MENSAGEM")
                Exit Sub
            End If

            If QtdeUsosTrechoWHERE > 1 Then
                MsgBox("Entre Somente Com Uma Opção de Filtro (Parte do Apelido, Código Padrão (PLU) e/ou EAN, ou NCM", 0 + 64, "MENSAGEM")
                Exit Sub
            End If

            If txtFiltroProduto.Text.Trim.Length <> 0 And cmbFiltroProduto.SelectedItem = "<NCM>" Then
                ' Prefixes shorter than two characters are rejected. For example, '2' stops here
                ' while '27' goes on.
                If txtFiltroProduto.Text.Trim.Length < 2 Then
                    MsgBox("NCM Informado Como Filtro Deve Ter pelo Menos 2 Dígitos", 0 + 64, "MENSAGEM")
                    Exit Sub
                End If
                NCMFiltro = txtFiltroProduto.Text.Trim
                ' The text box is emptied so the NCM value reaches PopulaGridProduto only through
                ' NCMFiltro. LimpaTela itself does not touch this box or the combo, so the text
                ' filter read in the load call is whatever remains here.
                txtFiltroProduto.Text = ""

            End If

        End If

        'Zera campos
        LimpaTela(sender, e)

        'Instancia Classe Produtos
        oProdutos = New Produtos(My.Settings.ConnectionStringMYGASGER, My.Settings.ConnectionStringCENTRALIZADOR, ConnectionStringSPED)

        'Popula grid em tela com apelidos de acordo com filtro informado
        oProdutos.PopulaGridProduto(dtgProdutos, txtFiltroProduto.Text.Trim, NCMFiltro, TrazerItemsSemOrigemMercPreenchidaIgual0ou3ou4, _
                                    TrazerItemsSemRefImpostos, Gerar_Startup, TrazerItemsPLUdifCodEscSped, TrazerItemsSemImpostoFederal, _
                                    TrazerItemSemImpostoSefaz, UsoTrechoWHERE, Trazer_Desativados, btnVerificarCBNaoNumerico, TrazerItemsEANsRelacionados, _
                                    Trazer_CEST, TrazerItemsTipoItemBranco, _
                                    Trazer_Genero_Item, _
                                    chkIncluirDesativados.Checked, _
                                    chkIncluirDesativados.Enabled, _
                                    btnVerificarProdutoComCBDuplicado, _
                                    Trazer_EANs_Invalidos, _
                                    TrazerItemsEANsBranco, _
                                    IndAtiv, TrazerItemsSemContaContabil, TrazerItemsSemContaContabilEntradas, VincularCaixaEntradaProdutosCB, _
                                    Me.CaixaEntrada, CaixaEntradaUF)

        ' FormataDataGridProdutos is called only on a non-empty result.
        If dtgProdutos.Rows.Count > 0 Then
            FormataDataGridProdutos()

        End If

        If (dtgProdutos.Rows.Count > 0) Then

            ' Row 0 is selected and the RowEnter handler is invoked directly, with arguments built
            ' from that row's index. This fills the detail controls for the first product without
            ' waiting for the user to move in the grid.
            dtgProdutos.Rows(0).Selected = True
            Dim e2 As DataGridViewCellEventArgs = _
                                New DataGridViewCellEventArgs(dtgProdutos.SelectedRows.Item(0).Index, dtgProdutos.SelectedRows.Item(0).Index)

            dtgProdutos_RowEnter(sender, e2)

        End If

        If dtgProdutos.Rows.Count > 0 Then

            ' The UF combos are set from the form field UF only when rows were returned, and only
            ' after UfsCaixaEntrada has run.
            UfsCaixaEntrada()
            cmbUF.SelectedItem = UF
            cmbUFImp.SelectedItem = UF
            cmbUFImpSN.SelectedItem = UF

        End If

        ' These two handlers run on every refresh, even when the grid came back empty.
        cmbUFImp_SelectedIndexChanged(sender, e)
        cmbUFImpSN_SelectedIndexChanged(sender, e)

        ' With EfetivamenteTemPRD True, creating and deleting items stays disabled after each
        ' refresh.
        If EfetivamenteTemPRD = True Then
            btnNovoItem.Enabled = False
            btnExcluirItem.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Blanks the product detail controls before each grid load, so values from a previous product
    ''' do not remain. The sender and e arguments are used only to call
    ''' btnNovoProdutoEmitente_Click.
    ''' </summary>
    Private Sub LimpaTela(ByVal sender As System.Object, ByVal e As System.EventArgs)

        txtProduto.Text = ""

        txtCB.Text = ""
        ' The barcode box is reset to enabled on every clear.
        txtCB.Enabled = True

        btnConsultarNCMFLV.Enabled = True
        grpNCM.Enabled = True

        txtProdutoReferencialSPED.Text = ""
        txtArmazemSped.Text = ""
        lblJaUsadoSPED.Text = "Já usado SPED:"
        chkflagCombustivel.Checked = False
        chkBloqueadoImpSPED.Checked = False
        chkProdutoEssencial.Checked = False
        chkProdInsConsICMS.Checked = False
        ' Index 0 selects the first entry rather than clearing the selection, so the combo must
        ' hold at least one item or this assignment throws.
        cmbProdANP.SelectedIndex = 0
        chkFormulacaoDireta.Checked = False

        chkDesativado.Checked = False
        btnOrigemNCM.Enabled = False

        ' chkNaoSincBuffer ends up disabled either way; only its checked state depends on
        ' EfetivamenteTemPRD.
        If EfetivamenteTemPRD = True Then
            chkNaoSincBuffer.Checked = False
            chkNaoSincBuffer.Enabled = False
        Else
            chkNaoSincBuffer.Checked = True
            chkNaoSincBuffer.Enabled = False
        End If

        chkIgnorarDivergICMS.Checked = False
        chkIgnorarDivergICMS.Enabled = False

        txtDescricao.Text = ""

        txtEX_IPI.Text = ""
        txtEX_IPI_1.Text = ""
        txtEX_IPI_2.Text = ""

        txtApelido.Text = ""

        txtLogEntrega.Text = ""

        lblAlertaDivergenciaNCM.Visible = False
        lblAlertaNCMAntigo.Visible = False

        txtValorRefVenda.Text = ""

        txtQtdeUnitICMSValorPauta.Text = ""

        txtProdutoRegistroSped.Text = ""
        ' Left read-only after clearing.
        txtProdutoRegistroSped.ReadOnly = True

        txtDescricaoFiscal.Text = ""
        txtUnidadeEstoque.Text = ""
        txtFatorConvComercial.Text = ""
        txtUnidadeComercial.Text = ""
        cmbNCMCapitulo.Text = ""
        cmbNCMItem.Text = ""
        ' -1 clears the selection without choosing an item, unlike the index 0 used for
        ' cmbProdANP.
        cmbTipoItem.SelectedIndex = -1
        txtCodigoServico.Text = ""
        txtCodigoServicoPrestados.Text = ""
        txtOrigemMercadoria.Text = ""
        cmbIndicadorPropriedade.SelectedIndex = -1
        txtCnpjCpfPropriedade.Text = ""
        txtContaContabil.Text = ""
        txtContaContabilEntradas.Text = ""
        cmbGeneroItem.SelectedIndex = -1

        ' Refilled with the date placeholder text rather than emptied.
        txtDataBaseConsulta.Text = "__/__/____"

        txtAliqIBPTFedNac.Text = ""
        txtAliqIBPTFedImp.Text = ""
        txtAliqIBPTEst.Text = ""
        txtAliqIBPTMun.Text = ""

        ' DataSource is set to Nothing first so the grid is unbound before Rows.Clear runs.
        ' Clearing Columns removes the bound columns that would otherwise stay visible. The same
        ' three steps are repeated for each grid below.
        dtgEAN.DataSource = Nothing
        dtgEAN.Columns.Clear() 'ao amarrar um Datasource é necessário usar clear para limpar visualmente
        dtgEAN.Rows.Clear()

        DataGridView1.DataSource = Nothing
        DataGridView1.Columns.Clear()
        DataGridView1.Rows.Clear()

        DataGridView2.DataSource = Nothing
        DataGridView2.Columns.Clear()
        DataGridView2.Rows.Clear()

        dtgProdutosAtomicos.DataSource = Nothing
        dtgProdutosAtomicos.Columns.Clear()
        dtgProdutosAtomicos.Rows.Clear()

        txtFase.Text = ""

        ' Runs that button's handler as part of the reset, with the same sender and e.
        btnNovoProdutoEmitente_Click(sender, e)

        ' Columns.Clear above removed the EAN grid's columns, so when EfetivamenteTemPRD is False
        ' a new Produtos instance rebuilds them. When it is True, the grid is left without
        ' columns.
        If EfetivamenteTemPRD = False Then
            Dim oProduto As Produtos

            'Instancia Classe Produtos
            oProduto = New Produtos(My.Settings.ConnectionStringMYGASGER, My.Settings.ConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            'Cria colunas do Grid de EAN
            oProduto.CriaColunasDataGridEAN(dtgEAN)

        End If

        ' These form-level flags are reset on each clear, so their state from the previous product
        ' does not carry into the next one.
        PrecisaEnviarEmailGrupoProdutos = False

        JaClicouEmValidar = False

        cbFlagGenerico.Checked = False

        cbFlagControlaEstoque.Checked = False

        cmbDepartamento.SelectedIndex = -1
        cmbSetor.SelectedIndex = -1
        cmbGrupo.SelectedIndex = -1
        cmbSubGrupo.SelectedIndex = -1
        cmbFamilia.SelectedIndex = -1

        ' The tax tabs are cleared last. txtProdutoReferencialSPED has already been emptied above,
        ' and that affects the test inside LimpaTelaImpostos.
        LimpaTelaImpostos()

        lblViaPlan.Visible = False

    End Sub

    ''' <summary>
    ''' Clears the tax tabs: the base set, two parallel sets suffixed _1 and _2, and the Simples
    ''' Nacional fields. It then locks controls or rebuilds grid columns depending on
    ''' EfetivamenteTemPRD.
    ''' </summary>
    Private Sub LimpaTelaImpostos()

        'Limpa Aba Impostos
        cmbSITIPI.SelectedIndex = -1
        txtIPI.Text = ""
        txtcEnq.Text = ""
        txtValorIPIPauta.Text = ""
        cmbIndicadorApuracaoIPI.SelectedIndex = -1
        txtLeiIPI.Text = ""
        txtVigenciaFinal.Text = ""
        cmbVigenciaInicio.Text = ""
        cmbSITPIS.SelectedIndex = -1
        cmbSITPISSaida.SelectedIndex = -1
        txtLRealPISAliq.Text = ""
        txtLRealPISAliqSaida.Text = ""
        txtLRealPISValor.Text = ""
        txtLRealPISMonofasico.Text = ""
        txtLPresPISAliq.Text = ""
        txtLPresPISValor.Text = ""
        txtLPresPISMonofasico.Text = ""
        txtLeiPIS.Text = ""
        txtNatRecPIS.Text = ""
        txtNatRecPisInd.Text = ""
        cmbSITCOFINS.SelectedIndex = -1
        cmbSITCOFINSSaida.SelectedIndex = -1
        txtLRealCOFINSAliq.Text = ""
        txtLRealCOFINSAliqSaida.Text = ""
        txtLRealCOFINSValor.Text = ""
        txtLRealCOFINSMonofasico.Text = ""
        txtLPresCOFINSAliq.Text = ""
        txtLPresCOFINSValor.Text = ""
        txtLPresCOFINSMonofasico.Text = ""
        txtLeiCOFINS.Text = ""
        txtNatRecCOFINS.Text = ""
        txtNatRecCofinsInd.Text = ""
        txtUnidPISCofins.Text = ""
        txtICMSPauta.Text = ""
        txtValorICMSPauta.Text = ""
        txtLeiICMSPauta.Text = ""

        'Limpa aba imposto UF extra 1
        cmbSITIPI_1.SelectedIndex = -1
        ' Same fields as the base set with suffix _1, except for the vigência fields and the
        ' PIS/COFINS unit field, which exist only in the base set.
        txtIPI_1.Text = ""
        txtcEnq_1.Text = ""
        txtValorIPIPauta_1.Text = ""
        cmbIndicadorApuracaoIPI_1.SelectedIndex = -1
        txtLeiIPI_1.Text = ""
        cmbSITPIS_1.SelectedIndex = -1
        cmbSITPISSaida_1.SelectedIndex = -1
        txtLRealPISAliq_1.Text = ""
        txtLRealPISAliqSaida_1.Text = ""
        txtLRealPISValor_1.Text = ""
        txtLRealPISMonofasico_1.Text = ""
        txtLPresPISAliq_1.Text = ""
        txtLPresPISValor_1.Text = ""
        txtLPresPISMonofasico_1.Text = ""
        txtLeiPIS_1.Text = ""
        txtNatRecPIS_1.Text = ""
        txtNatRecPISInd_1.Text = ""
        cmbSITCOFINS_1.SelectedIndex = -1
        cmbSITCOFINSSaida_1.SelectedIndex = -1
        txtLRealCOFINSAliq_1.Text = ""
        txtLRealCOFINSAliqSaida_1.Text = ""
        txtLRealCOFINSValor_1.Text = ""
        txtLRealCOFINSMonofasico_1.Text = ""
        txtLPresCOFINSAliq_1.Text = ""
        txtLPresCOFINSValor_1.Text = ""
        txtLPresCOFINSMonofasico_1.Text = ""
        txtLeiCOFINS_1.Text = ""
        txtNatRecCOFINS_1.Text = ""
        txtNatRecCOFINSInd_1.Text = ""
        txtICMSPauta_1.Text = ""
        txtValorICMSPauta_1.Text = ""
        txtLeiICMSPauta_1.Text = ""

        'Limpa aba imposto UF extra 2
        cmbSITIPI_2.SelectedIndex = -1
        ' Mirror of the _1 set with suffix _2.
        txtIPI_2.Text = ""
        txtcEnq_2.Text = ""
        txtValorIPIPauta_2.Text = ""
        cmbIndicadorApuracaoIPI_2.SelectedIndex = -1
        txtLeiIPI_2.Text = ""
        cmbSITPIS_2.SelectedIndex = -1
        cmbSITPISSaida_2.SelectedIndex = -1
        txtLRealPISAliq_2.Text = ""
        txtLRealPISAliqSaida_2.Text = ""
        txtLRealPISValor_2.Text = ""
        txtLRealPISMonofasico_2.Text = ""
        txtLPresPISAliq_2.Text = ""
        txtLPresPISValor_2.Text = ""
        txtLPresPISMonofasico_2.Text = ""
        txtLeiPIS_2.Text = ""
        txtNatRecPIS_2.Text = ""
        txtNatRecPisInd_2.Text = ""
        cmbSITCOFINS_2.SelectedIndex = -1
        cmbSITCOFINSSaida_2.SelectedIndex = -1
        txtLRealCOFINSAliq_2.Text = ""
        txtLRealCOFINSAliqSaida_2.Text = ""
        txtLRealCOFINSValor_2.Text = ""
        txtLRealCOFINSMonofasico_2.Text = ""
        txtLPresCOFINSAliq_2.Text = ""
        txtLPresCOFINSValor_2.Text = ""
        txtLPresCOFINSMonofasico_2.Text = ""
        txtLeiCofins_2.Text = ""
        txtNatRecCOFINS_2.Text = ""
        txtNatRecCOFINSInd_2.Text = ""
        txtICMSPauta_2.Text = ""
        txtValorICMSPauta_2.Text = ""
        txtLeiICMSPauta_2.Text = ""

        'Limpar ABAs Simples Nacional
        cmbSITPISSaida_SN.SelectedIndex = -1
        cmbSITCOFINSSaida_SN.SelectedIndex = -1

        ' CST text boxes for each of the three sets, entrada and saída, PIS first and then COFINS.
        txtCSTPisLP.Text = ""
        txtCSTPisSaidasLP.Text = ""

        txtCSTPisLP1.Text = ""
        txtCSTPISSaidasLP1.Text = ""

        txtCSTPisLP2.Text = ""
        txtCSTPisSaidasLP2.Text = ""

        txtCSTCofinsLP.Text = ""
        txtCSTCofinsSaidasLP.Text = ""

        txtCSTCofinsLP1.Text = ""
        txtCSTCOFINSSaidasLP1.Text = ""

        txtCSTCofinsLP2.Text = ""
        txtCSTCOFINSSaidasLP2.Text = ""

        If txtProdutoReferencialSPED.Text <> "12345678.999" Then

            'Apenas quando produto referencial não é o novo deve reconstituir o grid
            'para que no período de migração dos impostos, seja apresentado corretamente
            'os vínculos do produto

            dtgIEstadual.DataSource = Nothing
            ' When called from LimpaTela, the referential box has just been set to an empty
            ' string, so this grid is cleared. The clear is skipped only if the box still holds
            ' that exact literal.
            dtgIEstadual.Columns.Clear()
            dtgIEstadual.Rows.Clear()

        End If

        ' The Simples Nacional state grid is cleared only when RegimeTributario is 'S'.
        If RegimeTributario = "S" Then

            dtgIEstadual_SN.DataSource = Nothing
            dtgIEstadual_SN.Columns.Clear()
            dtgIEstadual_SN.Rows.Clear()

        End If

        DataGridView3.DataSource = Nothing
        DataGridView3.Columns.Clear()
        DataGridView3.Rows.Clear()

        ' Only the base tax set and the two _SN saída combos are locked; the _1 and _2 sets are
        ' left editable here. Combos are disabled while text boxes are made read-only, so their
        ' cleared values still show.
        If EfetivamenteTemPRD = True Then
            cmbSITIPI.Enabled = False
            txtIPI.ReadOnly = True
            txtcEnq.ReadOnly = True
            txtValorIPIPauta.ReadOnly = True
            cmbIndicadorApuracaoIPI.Enabled = False
            txtLeiIPI.ReadOnly = True
            txtVigenciaFinal.ReadOnly = True
            cmbVigenciaInicio.Enabled = False

            cmbSITPIS.Enabled = False
            cmbSITPISSaida.Enabled = False
            txtLRealPISAliq.ReadOnly = True
            txtLRealPISAliqSaida.ReadOnly = True
            txtLRealPISValor.ReadOnly = True
            txtLRealPISMonofasico.ReadOnly = True
            txtLPresPISAliq.ReadOnly = True
            txtLPresPISValor.ReadOnly = True
            txtLPresPISMonofasico.ReadOnly = True
            txtLeiPIS.ReadOnly = True
            txtNatRecPIS.ReadOnly = True
            txtNatRecPisInd.ReadOnly = True
            cmbSITCOFINS.Enabled = False
            cmbSITCOFINSSaida.Enabled = False
            txtLRealCOFINSAliq.ReadOnly = True
            txtLRealCOFINSAliqSaida.ReadOnly = True
            txtLRealCOFINSValor.ReadOnly = True
            txtLRealCOFINSMonofasico.ReadOnly = True
            txtLPresCOFINSAliq.ReadOnly = True
            txtLPresCOFINSValor.ReadOnly = True
            txtLPresCOFINSMonofasico.ReadOnly = True
            txtLeiCOFINS.ReadOnly = True
            txtNatRecCOFINS.ReadOnly = True
            txtNatRecCofinsInd.ReadOnly = True
            txtUnidPISCofins.ReadOnly = True
            txtICMSPauta.ReadOnly = True
            txtValorICMSPauta.ReadOnly = True
            txtLeiICMSPauta.ReadOnly = True
            cmbSITCOFINSSaida_SN.Enabled = False
            cmbSITPISSaida_SN.Enabled = False
        Else
            ' When EfetivamenteTemPRD is False, a Produtos instance recreates the columns of
            ' dtgIEstadual, which the conditional clear above may have removed.
            Dim oProduto As Produtos

            'Instancia Classe Produtos
            oProduto = New Produtos(My.Settings.ConnectionStringMYGASGER, My.Settings.ConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            'Criar colunas do Grid de Isenções Estaduais
            oProduto.CriaColunasDataGridEstadual(dtgIEstadual)

        End If

    End Sub

#End Region

End Class

' Event handlers on the product form that drive the tax-referential revision workflow. They
' generate revision requests from grid rows, close pending startup requests, validate the typed
' EAN and fill the NCM fields from the industry collection, open the log, inventory and revision
' forms, and clean up orphan relationships. Every handler reads shared form state such as
' EstaServidorHistorico, PRD, ManutencaoProibida, NomeDatabaseSPED and the connection strings, and
' most of them begin with guard clauses that show a MsgBox and exit. txtCB_Leave is the central
' path: the checkbox handler and the FLV lookup both call it directly after setting or changing
' txtCB. Database work goes through a new Produtos instance created in each handler.
Imports System.Data.SqlClient

Imports CrystalDecisions.CrystalReports.Engine
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports RalvaNia.XMLNFE
Imports TORROREXMonitorFuncoes
Imports TORROREXCripto

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in a fixed order before anything is written: not the historical database, PRD
    ''' equal to "S", SPED database name set, maintenance allowed, grid filter, non-empty grid, two
    ''' confirmations, and no pending NCM divergences. After that, one revision request is saved for
    ''' each grid row.
    ''' </summary>
    Private Sub btnGerarSolicitacaoReferencial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGerarSolicitacaoReferencial.Click

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If PRD <> "S" Then
            MsgBox("Funcionalidade Não Contratada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' NomeDatabaseSPED is the first argument of every SalvarSolicitacaoProduto call below, so
        ' an empty name stops the handler before any row is sent.
        If NomeDatabaseSPED.Trim.Length = 0 Then
            MsgBox("Base de Dados ref. ao Cadastro de Produto Não Configurada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Maintenance is only allowed in the reference inbox, whose name
        ' CaixaEntradaBaseRelacionaProduto is shown in the message.
        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        ' Either filter text is accepted, although the message names only one. The loop below
        ' reads the columns Produto, CB, Descricao, UnidadeEstoque, Capitulo, Item, TipoItem and
        ' Apelido, so the grid must have been loaded with those columns.
        If cmbFiltroProduto.Text.Trim <> "<gerar startup>" And cmbFiltroProduto.Text.Trim <> "<sem ref. impostos>" Then
            MsgBox("Produtos na GRID Devem Estar Filtrados com a opção '<sem ref. impostos>'", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If dtgProdutos.Rows.Count = 0 Then
            MsgBox("Não Existe Produtos Na GRID Para Serem Solicitados!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Both prompts must be answered Yes. A No on either one leaves before any database call is
        ' made.
        If MsgBox("O processo 'Revisão Tributária do Cadastro de Produtos' foi Executado Plenamente?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        If MsgBox("Deseja Gerar Solicitação de Produtos Relacionados na Grid ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim Msg As String

        ' One Produtos instance serves the divergence check and every row saved in the loop.
        Dim objProduto As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

        Dim CBsPendentes As Long

        ' Any nonzero count blocks the whole batch, not only the divergent rows. The user is sent
        ' to step 5 to resolve them first.
        CBsPendentes = objProduto.VerificaCBsNoStatusDivergenciaRevisaoCAT()

        If CBsPendentes <> 0 Then
            Msg = "Existem Ainda " & CBsPendentes & " Produtos com Alerta 'Revisão de NCM deste Produto com a Industria produziu divergência aguardando usuário'"

            Msg += vbNewLine & "Execute a opção 'Passo 5 : Trazer os NCMs Salvos com Divergencias no Passo 4 para Resolução'"
            MsgBox(Msg, MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim i As Integer

        Dim CB As String
        Dim Descricao As String
        Dim Apelido As String
        Dim UN As String
        Dim NCM As String
        Dim Item As String
        Dim TipoItem As String
        Dim Produto As String

        For i = 0 To dtgProdutos.Rows.Count - 1
            ' The "Capitulo" cell goes into NCM and is later joined to Item with no separator. For
            ' example, "2202" and "1000" are sent as "22021000".
            Produto = dtgProdutos.Rows(i).Cells("Produto").Value.ToString.Trim
            CB = dtgProdutos.Rows(i).Cells("CB").Value.ToString.Trim
            Descricao = dtgProdutos.Rows(i).Cells("Descricao").Value.ToString.Trim
            UN = dtgProdutos.Rows(i).Cells("UnidadeEstoque").Value.ToString.Trim
            NCM = dtgProdutos.Rows(i).Cells("Capitulo").Value.ToString.Trim
            Item = dtgProdutos.Rows(i).Cells("Item").Value.ToString.Trim
            TipoItem = dtgProdutos.Rows(i).Cells("TipoItem").Value.ToString.Trim
            Apelido = dtgProdutos.Rows(i).Cells("Apelido").Value.ToString.Trim

            Try

                ' Line feeds are removed from the description and the nickname before saving. The
                ' "S" flag, the logged-in user and two empty strings go with every row.
                objProduto.SalvarSolicitacaoProduto(NomeDatabaseSPED, Produto.Trim, TipoItem.Trim, CB.Trim, Descricao.Trim.Replace(vbLf, ""), Apelido.Trim.Replace(vbLf, ""), UN.Trim, NCM.Trim & Item.Trim, "S", MySettingsUsuarioLogin, "", "")
            Catch ex As Exception
                MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical, "MENSGEM")
                If MsgBox("Deseja Interromper a Solicitação no Produto Abaixo?" & vbNewLine & vbNewLine & " -> Produto: " & Produto & "-" & Descricao, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "MENSAGEM") = MsgBoxResult.Yes Then
                    MsgBox("Processamento Interrompido!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
            End Try

        Next

        ' This message also appears when some rows failed and the user chose to continue.
        MsgBox("Processamento Concluído Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")

    End Sub

    ''' <summary>
    ''' TelaAutorizada gets the clicked control as sender. An exception from the permission check is
    ''' treated like a denial: it is shown and the form is not opened.
    ''' </summary>
    Private Sub btnConsultarLogProdutos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultarLogProdutos.Click

        Dim objSeguranca As Seguranca

        Try
            objSeguranca = New Seguranca(MySettingsUsuarioLogin)
            If Not objSeguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        ' The log form always gets origin "GFE_CADPROD". Its Produto stays empty unless txtProduto
        ' has text and the user confirms that they want that product.
        Dim frmConsultaLogProduto As New frmSPEDConsultaLOG(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        frmConsultaLogProduto.CaixaEntrada = Me.CaixaEntrada
        frmConsultaLogProduto.OrigemConsulta = "GFE_CADPROD"
        frmConsultaLogProduto.Produto = ""
        frmConsultaLogProduto.Centralizador = Centralizador
        frmConsultaLogProduto.PerfilUsuario = MySettingsPerfilUsuario
        If txtProduto.Text.Trim.Length <> 0 Then
            If MsgBox("Deseja Consultar o Produto Selecionado na Tela ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.Yes Then
                frmConsultaLogProduto.Produto = txtProduto.Text.Trim
            End If
        End If

        ' Opened modally, so this handler returns only after the log form closes.
        frmConsultaLogProduto.ShowDialog()

    End Sub

    ''' <summary>
    ''' Validates the EAN typed in txtCB and, when the industry collection knows it, fills the
    ''' nickname, fuel flag, ANP combo, NCM combos, genre and referential text from the collection
    ''' record.
    ''' </summary>
    Private Sub txtCB_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCB.Leave

        ' When the referential field holds exactly the literal 12345678.999, no lookup or field
        ' change happens.
        If txtProdutoReferencialSPED.Text = "12345678.999" Then
            Exit Sub
        End If

        If EfetivamenteTemPRD Then
            ' The body runs when either the product is editable or the no-sync box is unchecked;
            ' it is enough that one of the two holds.
            If Not txtProduto.ReadOnly Or Not chkNaoSincBuffer.Checked Then
                If txtCB.Text.Trim.Length <> 0 Then

                    ' These start empty or False so that the code after the lookup, and the
                    ' USA_ANP test after the Try, always read defined values.
                    Dim NCMCompleto As String = ""
                    Dim Capitulo As String = ""
                    Dim Item As String = ""
                    Dim ITEM_DESCR As String = ""
                    Dim ITEM_NCM_CADASTRADO As Boolean = False
                    Dim EAN_ORIGEM As String = ""
                    Dim USA_ANP As Boolean = False
                    Dim USA_ANP_CODIGO As String = ""
                    Dim DescANP As String = ""

                    Try

                        Dim DigitoCalculadoCB As String

                        ' The last character of the trimmed code is compared with the computed
                        ' check digit. A mismatch only warns and skips the lookup, but execution
                        ' still reaches the label below with empty Capitulo and NCMCompleto. The
                        ' combos are then searched with empty text and the referential field is
                        ' set to empty.
                        DigitoCalculadoCB = Funcoes.CalculaDigitoEAN(txtCB.Text.Trim)

                        If Funcoes.MyRight(txtCB.Text.Trim, 1) <> DigitoCalculadoCB Then
                            MsgBox("ATENÇÃO! CB EAN Principal informado não é um EAN Válido!", MsgBoxStyle.Exclamation, "MENSAGEM")
                        Else

                            'GOTA INICIO---------------------------------------

                            Dim ObjProduto As New Produtos(MySettingsConnectionStringMYGASGER, "", "")

                            ' Capitulo, NCMCompleto, Item, ITEM_DESCR, the registration flag,
                            ' origin, ANP flags and ANP description are read after this call as
                            ' the collection's answer for the EAN.
                            ObjProduto.TrazerReferencialEANColecaoIndustria(txtCB.Text.Trim, Capitulo, NCMCompleto, Item,
                                                                                  ITEM_DESCR, ITEM_NCM_CADASTRADO, EAN_ORIGEM,
                                                                                  USA_ANP, USA_ANP_CODIGO, DescANP)

                            ' For a code found in the collection, fields are filled only when both
                            ' NCM and chapter are present. Either way control jumps to the label.
                            ' A code that is not found exits when the product is read-only or the
                            ' screen origin is "I"; otherwise it also falls through to the label.
                            If ITEM_NCM_CADASTRADO Then
                                If NCMCompleto.Trim.Length <> 0 And Capitulo.Trim.Length <> 0 Then
                                    If ITEM_DESCR <> "N" Then
                                        ' Any ITEM_DESCR other than "N" marks the EAN as under
                                        ' revision. The exception is caught below, shown, and
                                        ' nothing is filled.
                                        Throw New Exception("EAN localizado na Coleção, Mas Esta em Processo de REVISÃO." & vbNewLine & vbNewLine &
                                                            "Aguarde a manutenção deste EAN na Coleção para Atribuição do Referencial!")
                                    End If

                                    ' The nickname keeps at most the first 30 characters of Item.
                                    ' For example, a 45-character item loses its last 15.
                                    txtApelido.Text = Mid(Item.Trim, 1, 30)
                                    chkflagCombustivel.Checked = IIf(USA_ANP_CODIGO = "S", True, False)

                                    ' The search starts at index 1, so item 0 is never matched.
                                    ' Each entry is split on "|" and its second part is compared
                                    ' with DescANP; for example, "10 | GASOLINA" matches
                                    ' "GASOLINA". If nothing matches, the current selection is
                                    ' kept.
                                    For i As Integer = 1 To cmbProdANP.Items.Count - 1
                                        If cmbProdANP.Items(i).ToString.Trim.Split("|")(1).Trim = DescANP Then
                                            cmbProdANP.SelectedIndex = i
                                            Exit For
                                        End If
                                    Next

                                    ' Fields taken from the collection are locked. btnOrigemNCM is
                                    ' enabled so the user can still see where the NCM came from.
                                    HabilitarCamposRevisao(False)
                                    btnOrigemNCM.Enabled = True

                                    MsgBox("Tributação deste EAN trazido automaticamente da Coleção de Impostos!" & vbNewLine & vbNewLine &
                                            "Origem da Informação do NCM: " & EAN_ORIGEM.Trim, MsgBoxStyle.Exclamation, "MENSAGEM")
                                End If
                                GoTo PULA_DADOS_POR_CONTA_DO_PASSO
                            End If

                            ' Reached only for a valid check digit whose EAN is not registered in
                            ' the collection.
                            If txtProduto.ReadOnly Then
                                Exit Sub
                            End If

                            If TelaOrigemNaoMenu = "I" Then
                                Exit Sub
                            End If
                            '**************************************************> GOTA FIM
                        End If

' The 8-digit Capitulo is split in two: characters 1 to 4 select the chapter and 5 to 8 the item.
' For example, "22021000" gives "2202" and "1000". The chapter handler is called directly before
' the item search, so the item combo is searched only after that handler has run.
PULA_DADOS_POR_CONTA_DO_PASSO:
                        cmbNCMCapitulo.SelectedIndex = cmbNCMCapitulo.FindString(Mid(Capitulo, 1, 4))
                        cmbNCMCapitulo_SelectedIndexChanged(sender, e)
                        cmbNCMItem.SelectedIndex = cmbNCMItem.FindString(Mid(Capitulo, 5, 4))

                        If cmbNCMItem.SelectedIndex = -1 Then   'NCM digitado não existe no combo de Item/CEST
                            cmbNCMItem.Text = ""
                        End If

                        'PREENCHE GENERO PELOS 2 PRIMEIROS DIGITOS DO NCM ESCOLHIDO/VALIDADO
                        cmbGeneroItem.SelectedValue = (Mid(Capitulo, 1, 2))

                        ' The genre takes the first two digits ("22" in the example above), and
                        ' the referential field takes the full NCM string from the collection.
                        txtProdutoReferencialSPED.Text = NCMCompleto

                    Catch ex As Exception
                        ' Catches the revision exception thrown above as well as lookup or combo
                        ' errors, and leaves before the USA_ANP step.
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
                        Exit Sub
                    Finally
                        ' Runs on every path, including the Exit Sub statements inside the Try, so
                        ' JaClicouEmValidar is always reset to False.
                        JaClicouEmValidar = False
                    End Try

                    ' Only after a completed lookup, an ANP-coded product has its CB field
                    ' cleared.
                    If USA_ANP Then
                        txtCB.Text = ""
                    End If

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The late-bound name test limits this to the checkbox itself. Its first change disables it,
    ''' so it cannot be toggled again from the UI, and then reruns the EAN logic with txtCB as
    ''' sender.
    ''' </summary>
    Private Sub chkNaoSincBuffer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNaoSincBuffer.CheckedChanged
        If sender.name = "chkNaoSincBuffer" Then
            chkNaoSincBuffer.Enabled = False
            txtCB_Leave(txtCB, e)
        End If
    End Sub

    ''' <summary>
    ''' Later blocks override earlier ones. With Habilitar False and a CB whose check digit is
    ''' wrong, the CB and FLV button end up enabled again. With the 12345678.999 literal in the
    ''' referential field, the NCM group and the CB are enabled and the divergence alert is hidden,
    ''' whatever the argument.
    ''' </summary>
    Private Sub HabilitarCamposRevisao(ByVal Habilitar As Boolean)

        grpNCM.Enabled = Habilitar

        If txtCB.Text.Trim.Length <> 0 Then

            ' A deactivated product keeps its CB editable and leaves the FLV button as it was.
            If chkDesativado.Checked Then
                txtCB.Enabled = True
            Else
                txtCB.Enabled = Habilitar
                btnConsultarNCMFLV.Enabled = Habilitar
            End If
        End If

        If txtCB.Text.Trim.Length <> 0 Then
            Dim DigitoCalculadoCB As String = Funcoes.CalculaDigitoEAN(txtCB.Text)
            If Funcoes.MyRight(txtCB.Text.Trim, 1) <> DigitoCalculadoCB Then
                txtCB.Enabled = True
                btnConsultarNCMFLV.Enabled = True
            End If
        End If

        If txtProdutoReferencialSPED.Text = "12345678.999" Then
            grpNCM.Enabled = True
            txtCB.Enabled = True
            lblAlertaDivergenciaNCM.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Only reports the NCM origin and changes no field. Both the EAN-not-found case and the
    ''' under-revision case are raised as exceptions, so every failure, including these checks, is
    ''' shown with the "Mensagem do Banco de Dados" prefix.
    ''' </summary>
    Private Sub btnOrigemNCM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrigemNCM.Click

        If chkNaoSincBuffer.Checked Then
            MsgBox("Produto Desvinculado da Revisão do Cadastro de Produto e nâo é Possível Informar Origem do NCM", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        If txtCB.Text.Trim.Length = 0 Then
            MsgBox("Produto Sem Código de Barra/EAN. Nâo é Possível Informar Origem do NCM", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        Dim NCMCompleto As String = ""
        Dim Capitulo As String = ""
        Dim Item As String = ""
        Dim ITEM_DESCR As String = ""
        Dim ITEM_NCM_CADASTRADO As Boolean = False
        Dim EAN_ORIGEM As String = ""
        Dim USA_ANP As Boolean = False
        Dim USA_ANP_CODIGO As String = ""
        Dim DescANP As String = ""

        Try
            ' Built with only the main connection string and two empty strings, the same way as in
            ' txtCB_Leave.
            Dim ObjProduto As New Produtos(MySettingsConnectionStringMYGASGER, "", "")

            ObjProduto.TrazerReferencialEANColecaoIndustria(txtCB.Text.Trim, Capitulo, NCMCompleto, Item,
                                                                  ITEM_DESCR, ITEM_NCM_CADASTRADO, EAN_ORIGEM,
                                                                  USA_ANP, USA_ANP_CODIGO, DescANP)

            If Not ITEM_NCM_CADASTRADO Then
                Throw New Exception("EAN Não localizado na Coleção." & vbNewLine & vbNewLine &
                                    "Faça/Solicite a manutenção deste EAN na Coleção para Atribuição do Referencial!")
            End If

            ' The EAN is rejected when the NCM or chapter is missing, or when ITEM_DESCR is
            ' anything other than "N"; these are the conditions txtCB_Leave uses to decide whether
            ' to fill fields.
            If NCMCompleto.Trim.Length = 0 Or Capitulo.Trim.Length = 0 Or ITEM_DESCR <> "N" Then
                Throw New Exception("EAN localizado na Coleção, porem está em Processo de Classificado do Referencial de Impostos ou em Revisão!")
            End If

            MsgBox("Origem da Informação do NCM deste CB/EAN: " & EAN_ORIGEM.Trim, MsgBoxStyle.Exclamation, "MENSAGEM")

        Catch ex As Exception
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        End Try

    End Sub

    Private Sub btnVerificarEANOrfaoProdutos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerificarEANOrfaoProdutos.Click
        Dim ObjProduto As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        ' Fills dtgProdutos directly with the orphan list for the current inbox. No permission,
        ' historical or maintenance check runs first.
        ObjProduto.PopulaGridEANsRelacionadosOrfaosProdutos(dtgProdutos, VincularCaixaEntradaProdutosCB, Me.CaixaEntrada)
    End Sub

    Private Sub btnExcluirEANOrfaoProdutos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluirEANOrfaoProdutos.Click

        If MsgBox("Deseja Excluir TODOS (100%) os Relacionamentos EAN x Produtos cujo Produtos não Existem mais no Cadastro?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim ObjProduto As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        ' One call removes all orphan EAN relationships. The grid columns are cleared afterwards
        ' so an earlier orphan listing is not left on screen.
        ObjProduto.DeletarEANsRelacionadosOrfaosProdutos()

        dtgProdutos.Columns.Clear()

    End Sub

    ''' <summary>
    ''' Bound to both the button and its link. The permission check runs first, then the maintenance
    ''' guard. The child form gets the inbox title and copies of the reference inbox, maintenance,
    ''' historical and SPED connection settings.
    ''' </summary>
    Private Sub btnManutencaoTabelasInventario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManutencaoTabelasInventario.Click, btnManutencaoTabelasInventarioLnk.Click

        Dim objSeguranca As Seguranca

        Try
            objSeguranca = New Seguranca(MySettingsUsuarioLogin)
            If Not objSeguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        Dim frmTabelasSPEDInventario As RFDINV0001

        frmTabelasSPEDInventario = New RFDINV0001

        frmTabelasSPEDInventario.Text = "Revisão de Produtos -    (" & Me.CaixaEntrada & ")"
        frmTabelasSPEDInventario.CaixaEntradaBaseRelacionaProduto = CaixaEntradaBaseRelacionaProduto
        frmTabelasSPEDInventario.ManutencaoProibida = ManutencaoProibida

        frmTabelasSPEDInventario.EstaServidorHistorico = EstaServidorHistorico
        frmTabelasSPEDInventario.ConnectionStringSPED = ConnectionStringSPED

        ' The wait cursor is set and DoEvents lets the screen repaint before the modal form blocks
        ' this handler.
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        frmTabelasSPEDInventario.ShowDialog()

    End Sub

    Private Sub cmbGrupo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGrupo.SelectedIndexChanged
        ' The subgroup list is emptied on every change. It is refilled only when a group is
        ' chosen, using the text after the last "-"; for example, "BEBIDAS-12" passes "12", and
        ' text with no "-" is passed whole.
        cmbSubGrupo.Items.Clear()
        If cmbGrupo.Text.Trim.Length <> 0 Then
            Funcoes.PopulaCombosTabelasPequenas(cmbSubGrupo, "CadSubGrupo", ConnectionStringSPED, cmbGrupo.Text.Split("-"c)(cmbGrupo.Text.Split("-"c).Length - 1))
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: permission, not historical, PRD equal to "S" after trimming. The
    ''' inventory form then receives copies of the inbox, database, flag, user, exercise, UF and
    ''' connection settings, with an empty COD_AJ_APUR_29 and origin "GADGETS".
    ''' </summary>
    Private Sub mnuInventario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInventario.Click

        Dim objSeguranca As Seguranca

        Try
            objSeguranca = New Seguranca(MySettingsUsuarioLogin)
            If Not objSeguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If PRD.Trim <> "S" Then
            MsgBox("Caixa de Entrada Não Configurada Para Utilizar Cadastro de Produtos Revisado. Impossível Prosseguir o Processamento!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim frmInventario0220 = New frmInventario

        frmInventario0220.Text = "Inventário Bloco H -    (" & Me.CaixaEntrada & ")"
        frmInventario0220.CaixaEntrada = Me.CaixaEntrada

        frmInventario0220.ConnectionStringSPED = ConnectionStringSPED
        frmInventario0220.NomeDatabaseSPED = NomeDatabaseSPED
        frmInventario0220.PRD = PRD
        frmInventario0220.INV = INV
        frmInventario0220.INTE = INTE
        frmInventario0220.TSPED = TSPED
        frmInventario0220.Usuario = MySettingsUsuarioLogin
        frmInventario0220.MySettingsEstaServidorHistorico = EstaServidorHistorico
        frmInventario0220.MySettingsExercicioEscolhido = MySettingsExercicioEscolhido
        frmInventario0220.UF = UF
        frmInventario0220.COD_AJ_APUR_29 = ""
        frmInventario0220.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        frmInventario0220.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        frmInventario0220.TelaOrigem = "GADGETS"

        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        frmInventario0220.ShowDialog()

    End Sub

    ''' <summary>
    ''' The prompt is prefilled with the product description. An empty answer, which includes a
    ''' cancelled InputBox, ends the handler.
    ''' </summary>
    Private Sub btnConsultarNCMFLV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultarNCMFLV.Click

        Dim infoCode As String

        infoCode = txtDescricao.Text.Trim
        infoCode = InputBox("Nome (ou parte do Nome) do Produto:", "PRODUTO FLV", infoCode)

        If infoCode.Trim.Length = 0 Then
            Exit Sub
        End If

        Dim tbl99itens As frmProdutoReferencial
        tbl99itens = New frmProdutoReferencial

        tbl99itens.Tabela = "FLV"
        tbl99itens.ConnectionStringDB = MySettingsConnectionStringMYGASGER
        tbl99itens.DescricaoDefault = infoCode

        tbl99itens.ShowDialog()

        ' txtCB only carries the chosen FLV code into txtCB_Leave and is cleared afterwards. The
        ' NCM combos and referential text filled by that call remain.
        If tbl99itens.SelecionadoCodigo.Length <> 0 Then
            txtCB.Text = tbl99itens.SelecionadoCodigo.Trim

            txtCB_Leave(txtCB, e)
            txtCB.Text = ""

        End If

    End Sub

    Private Sub btnBaixarStartUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBaixarStartUp.Click

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If PRD <> "S" Then
            MsgBox("Funcionalidade Não Contratada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim Msg As String

        ' The confirmation states the rule: products that already have a tax referential and are
        ' not among the pending requests are closed as attended.
        Msg = "ATENÇÃO USUÁRIO:" & vbNewLine

        Msg += vbNewLine & "Todos os Produtos que não estão ainda Pendentes/Não Atendidos na Solicitações de Revisão e que já possuirem referencial de Imposto neste cadastro serão baixados como atendidos." & vbNewLine

        Msg += vbNewLine & "CONFIRMA ?"

        If MsgBox(Msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim objProduto As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

        Dim StIpRemoto As String
        Dim StUsuarioRemoto As String
        Dim StPasswordRemoto As String

        ' These start empty before the connection lookup, which resolves the SPED server for the
        ' current inbox.
        StIpRemoto = ""
        StUsuarioRemoto = ""
        StPasswordRemoto = ""

        Dim TipoServidor As String

        TipoServidor = Funcoes.DescobreConexaoSPEDCaixaEntrada(MySettingsConnectionStringMYGASGER,
                                                        MySettingsUsuarioLogin,
                                                        StIpRemoto, NomeDatabaseSPED,
                                                        Me.CaixaEntrada, MySettingsIDCentralizador,
                                                        False, StUsuarioRemoto, StPasswordRemoto)

        ' The address is turned into a local-or-remote instance name before it is passed with the
        ' database name and user. The Boolean result picks between the interrupted message and the
        ' success message.
        StIpRemoto = Funcoes.RetornaNomeInstanciaServidorLocalRemoto(StIpRemoto)

        If Not objProduto.BaixarStartUpSolicitacaoProduto(StIpRemoto, NomeDatabaseSPED, MySettingsUsuarioLogin) Then
            MsgBox("Processamento Interrompido!", MsgBoxStyle.Exclamation, "MENSAGEM")
        Else
            MsgBox("Processamento Concluído Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
        End If

    End Sub

    Private Sub btnExcluirProdutoEmitenteOrfaos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluirProdutoEmitenteOrfaos.Click

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' The grid is cleared before the confirmation, so it is emptied even when the user answers
        ' No.
        dtgProdutos.Columns.Clear()

        If MsgBox("Deseja Excluir os Relacionamentos Produto x Emitente cujos PLUs relacionados Não Existem no Cadastro?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim ObjProduto As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        ObjProduto.DeletarProdutoRelacionamentoOrfaoProdutos()

    End Sub

End Class

Imports System.Data.OleDb

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    ' Declaracao de variaveis

    ' [08/04/21] ICMS - INICIO
    ' [08/04/21] ICMS - FIM
    '
    '
    '

    Private Sub btnNovoEAN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNovoEAN.Click
        ' Barcode rows can be added only outside the historical database and only in the inbox
        ' used as the reference for the others.
        If EstaServidorHistorico = "S" Then
            ' The test is an exact match on "S", so any other value, including an empty one, lets
            ' the method continue to the inbox check.
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        '
        If ManutencaoProibida Then
            ' The message names CaixaEntradaBaseRelacionaProduto, so the user can see which inbox
            ' accepts barcode maintenance.
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            '
            Exit Sub
        End If
        '
        If dtgEAN.Columns.Count = 0 Then
            ' With no columns the grid holds no loaded product yet, so there is no column layout
            ' to add a row to.
            Exit Sub
        End If
        '
        Dim vetor(1) As String
        ' vetor(1) declares an upper bound of 1, so the array holds exactly two values, one for
        ' each leading column that the new row fills.
        vetor(0) = ""
        ' The new row starts with an empty barcode and a factor of 1, written with a comma
        ' decimal, in the same six-decimal shape the factor fields use.
        vetor(1) = "1,000000"
        ' On a bound grid, DataGridView.Rows.Add throws InvalidOperationException, so the row must
        ' go into the bound "ProdutosCB" table instead. The cast assumes the DataSource is a
        ' DataSet holding that table, with the barcode and factor as its first two columns.
        If Not dtgEAN.DataSource Is Nothing Then
            Dim dataset As DataSet = dtgEAN.DataSource
            ' Rows.Add with an array fills the table's columns in order. The row is only added to
            ' the in-memory table and reaches the grid through the binding; nothing is written to
            ' the database here.
            dataset.Tables("ProdutosCB").Rows.Add(vetor)
        Else
            ' On an unbound grid the same two values fill the first two grid columns in order.
            dtgEAN.Rows.Add(vetor)
        End If
        ' Formatting runs on both branches, after the new row exists.
        FormataDataGridEAN()
        '
    End Sub

    ''' <summary>
    ''' One handler serves both factor boxes. It picks the box by control name, so renaming either
    ''' control in the designer makes that box skip reformatting without any error.
    ''' </summary>
    Private Sub txtFatorConvComercial_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFatorConvComercial.LostFocus, _
                txtFatorConvEstoque.LostFocus
        ' sender is typed Object, so .name and .Text are resolved late, at run time.
        If sender.name = "txtFatorConvComercial" Then
            ' Commas become dots before parsing, so "2,5" and "2.5" are read the same way. Six
            ' decimals are always written. For example, 2.5 becomes 2.500000, with the separator
            ' taken from the current culture.
            txtFatorConvComercial.Text = Format(Funcoes.MyVal(sender.Text.Replace(",", ".")), "##0.000000")
        ElseIf sender.name = "txtFatorConvEstoque" Then
            ' The stock factor gets the same comma-to-dot parsing and six-decimal format. Whatever
            ' Funcoes.MyVal returns for text it cannot read is what gets formatted.
            txtFatorConvEstoque.Text = Format(Funcoes.MyVal(sender.Text.Replace(",", ".")), "##0.000000")
        End If
        '
    End Sub

    ''' <summary>
    ''' The item list is cleared first, so items from the previous chapter never remain, even when
    ''' one of the early exits below is taken.
    ''' </summary>
    Private Sub cmbNCMCapitulo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNCMCapitulo.SelectedIndexChanged
        '
        cmbNCMItem.Items.Clear()
        '
        If cmbNCMCapitulo.Text.Trim.Length = 0 Then Exit Sub
        '
        If cmbNCMCapitulo.SelectedIndex = -1 Then
            ' A non-empty text with no selected index means the typed chapter matches no list
            ' entry.
            MsgBox("Capítulo do NCM Inexistente na Tabela ou Não Selecionado Corretamente!", MsgBoxStyle.Exclamation, "MENSAGEM")
            cmbNCMCapitulo.Text = ""
            Exit Sub
        End If
        '
        If cmbNCMCapitulo.Text.Trim.Length < 4 Then Exit Sub
        '
        Dim clsProduto As Produtos = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        ' The length check above guarantees four characters for Substring(0, 4), and
        ' PopulaComboNCM receives only that four-digit chapter prefix.
        clsProduto.PopulaComboNCM(cmbNCMItem, cmbNCMCapitulo.Text.Trim.Substring(0, 4))
        ' The genre is the first two chapter digits. For example, "2202" gives "22". Nothing is
        ' selected if no value matches.
        cmbGeneroItem.SelectedValue = Mid(cmbNCMCapitulo.Text.Trim, 1, 2)
        '
    End Sub

    ''' <summary>
    ''' This runs whenever the item combo loses focus. ActiveControl is Nothing when no control on
    ''' the form is active, and then nothing is checked.
    ''' </summary>
    Private Sub cmbNCMItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNCMItem.LostFocus
        '
        If Me.ActiveControl Is Nothing Then Exit Sub
        ' Return while the item combo is still both the active control and focused, so the checks
        ' run only once focus has really moved.
        If Me.ActiveControl.Name = "cmbNCMItem" And cmbNCMItem.Focused Then Exit Sub
        '
        If cmbNCMItem.Text.Trim.Length = 0 Then Exit Sub
        '
        If cmbNCMItem.SelectedIndex = -1 Then
            ' As with the chapter, typed text that matches no list entry is rejected and cleared.
            MsgBox("Item do Capítulo do NCM Inexistente na Tabela ou Não Selecionado Corretamente!", MsgBoxStyle.Exclamation, "MENSAGEM")
            cmbNCMItem.Text = ""
            Exit Sub
        End If
        '
        If cmbNCMItem.Text.Trim.Length < 4 Then
            MsgBox("Digite os 4 Dígitos do Item do Capítulo do NCM", MsgBoxStyle.Exclamation, "MENSAGEM")
            ' The short text is left in place so the user can finish typing it.
            Exit Sub
        End If
        '
        If Not txtProduto.ReadOnly Then
            ' The reference code is filled in only while the product field is editable and
            ' EfetivamenteTemPRD is True.
            If EfetivamenteTemPRD Then
                ' This fills in the code only when the field is empty, so an existing code is
                ' never overwritten. For example, "2202" + "1000" gives "22021000".
                If txtProdutoReferencialSPED.Text.Trim.Length = 0 And Not txtProdutoReferencialSPED.Text = "12345678.999" Then
                    ' Both Substring(0, 4) calls take the first four characters. The item's length
                    ' was checked above.
                    txtProdutoReferencialSPED.Text = cmbNCMCapitulo.Text.Trim.Substring(0, 4) & cmbNCMItem.Text.Trim.Substring(0, 4)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every path that reaches the end of this method sets JaClicouEmValidar. That includes the
    ''' no-permission, empty and wrong-length branches, where nothing was validated. Only the
    ''' wildcard path leaves early: it sets the flag itself, unless deleting the old tax rows fails.
    ''' </summary>
    Private Sub btnValidar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnValidar.Click
        '
        PrecisaEnviarEmailGrupoProdutos = False

        ' Without the NCM permission, the field is cleared and saving is disabled. Nothing in this
        ' method enables btnSalvar again.
        If PRD = "S" AndAlso MySettingsValidaNCM <> "S" Then
            ' This check comes before the others, so a user without the permission never reaches
            ' the lookup branches, whatever the field holds.
            txtProdutoReferencialSPED.Text = ""
            btnSalvar.Enabled = False
            MsgBox("Usuário não tem permissão para alterar/validar o NCM." & vbNewLine & _
                   "Vá ao cadastro de usuário e habilite a função: " & vbNewLine & _
                   "- 'Alterar/Validar NCM cadastro produtos'", MsgBoxStyle.Information, "MENSAGEM")
            '
        ElseIf txtProdutoReferencialSPED.Text.Trim.Length = 0 Then
            ' The EAN lookup below is offered only when PRD is "S" and a barcode has been typed.
            MsgBox("Nenhum Código Referencial de Impostos Informados. Digite ou Selecione um NCM", MsgBoxStyle.Information, "MENSAGEM")
            '
            If PRD = "S" And txtCB.Text.Trim.Length <> 0 Then
                If MsgBox("Deseja tentar trazer o Referencial padrão associado ao Código EAN " & txtCB.Text & " deste produto ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.Yes Then
                    '
                    Dim conexaoOLE As OleDbConnection = Nothing
                    ' Both objects start as Nothing outside the Try, so Finally can tell which of
                    ' them were created before a failure.
                    Dim drOLE As OleDbDataReader = Nothing
                    Try
                        '
                        conexaoOLE = New OleDbConnection
                        Dim strSQL As String = ""
                        Dim cmOLE As OleDbCommand = New OleDbCommand
                        '
                        conexaoOLE.ConnectionString = MySettingsConnectionStringMYGASGER
                        cmOLE.Connection = conexaoOLE
                        '
                        If conexaoOLE.State = ConnectionState.Closed Then conexaoOLE.Open()
                        '
                        strSQL = " Select top 1 ProdutoReferencialSPED "
                        strSQL += " From EFDColecao with (nolock) "
                        strSQL += " WHERE EAN = ? "
                        ' OleDb binds the single ? by position to this parameter, so its name
                        ' plays no part in the binding.
                        cmOLE.Parameters.AddWithValue("EAN", txtCB.Text.Trim)
                        '
                        cmOLE.CommandText = strSQL
                        '
                        drOLE = cmOLE.ExecuteReader()
                        ' TOP 1 returns at most one row, so the field is assigned at most once. If
                        ' no EFDColecao row has this EAN, the field stays empty with no message,
                        ' and the method still goes on to set JaClicouEmValidar.
                        Do While drOLE.Read
                            txtProdutoReferencialSPED.Text = drOLE("ProdutoReferencialSPED").ToString.Trim
                        Loop
                        drOLE.Close()
                        '
                        If conexaoOLE.State = ConnectionState.Open Then conexaoOLE.Close()
                    Catch ex As Exception
                        ' A failure in opening, querying or reading lands here, and the method
                        ' continues with the field as it was at that moment.
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                    Finally
                        ' On success the reader is already closed and closing it again has no
                        ' effect. This line matters when a throw happens after ExecuteReader.
                        If drOLE IsNot Nothing Then drOLE.Close()
                        ' Dispose also closes the connection when a failure skipped the explicit
                        ' Close above.
                        If conexaoOLE IsNot Nothing Then conexaoOLE.Dispose()
                    End Try
                End If
            End If
            '
        ElseIf txtProdutoReferencialSPED.Text.Trim.Length <> 8 And txtProdutoReferencialSPED.Text.Trim.Length <> 12 Then
            ' For example, a 10-character entry lands here, while an 8-character NCM or a
            ' 12-character code goes on to the lookup.
            MsgBox("Campo deve Conter um NCM ou Referencial de Imposto.", MsgBoxStyle.Information, "MENSAGEM")
            '
        Else
            ' The wildcard code has 12 characters, so it passes the length check above. Without
            ' PRD = "S" it falls through to the normal matrix lookup. Deleting needs two
            ' confirmations.
            If txtProdutoReferencialSPED.Text = "12345678.999" And PRD = "S" Then
                ' refencial coringa para exclusao da tabela
                If MsgBox("Este Referencial é Coringa." & vbNewLine & _
                    "Os Tributos Federais e Impostos Estaduais serão apagados e devem ser informados Manualmente. Confirma?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.Yes Then
                    ' Answering No to either question does not stop the method. It leaves these
                    ' Ifs and goes on to the normal matrix lookup below with the wildcard code.
                    If MsgBox("Deseja Realmente Confirmar a Operação?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.Yes Then
                        Dim conexao As OleDbConnection = Nothing
                        Try
                            conexao = New OleDbConnection
                            Dim cm As OleDbCommand = New OleDbCommand
                            Dim strSQL As String = ""
                            '
                            conexao.ConnectionString = ConnectionStringSPED
                            cm.Connection = conexao
                            '
                            If conexao.State = ConnectionState.Closed Then conexao.Open()
                            '
                            cm.Parameters.AddWithValue("Produto", txtProduto.Text.Trim)
                            '
                            strSQL = " DELETE ProdutosSefaz "
                            ' Each DELETE has one ? placeholder. Both bind by position to the
                            ' single Produto parameter, which stays on cm for the second
                            ' statement.
                            strSQL += " WHERE Produto = ? "
                            '
                            cm.CommandText = strSQL
                            ' The two deletes run as separate statements with no transaction. If
                            ' the second fails, the ProdutosSefaz rows stay deleted, and the Catch
                            ' returns before the screen is cleared.
                            cm.ExecuteNonQuery()
                            '
                            strSQL = " DELETE ProdutosFederal "
                            strSQL += " WHERE Produto = ? "
                            '
                            cm.CommandText = strSQL
                            cm.ExecuteNonQuery()
                            '
                            If conexao.State = ConnectionState.Open Then conexao.Close()
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                            ' Returning here skips the screen reset and leaves JaClicouEmValidar
                            ' untouched. Finally still closes the connection.
                            Exit Sub
                        Finally
                            ' Close on a connection that is already closed does nothing, so this
                            ' is harmless after the Close in the Try.
                            If conexao IsNot Nothing Then conexao.Close()
                        End Try
                        '
                        LimpaTelaImpostos()
                        '
                        cmbVigenciaInicio.Enabled = True
                        ' After the wipe, every IPI, PIS, COFINS and ICMS pauta field is unlocked,
                        ' so the values can be typed by hand as the confirmation message warned.
                        txtVigenciaFinal.Enabled = True
                        cmbSITIPI.Enabled = True
                        txtcEnq.Enabled = True
                        txtIPI.Enabled = True
                        txtValorIPIPauta.Enabled = True
                        cmbIndicadorApuracaoIPI.Enabled = True
                        txtLeiIPI.Enabled = True
                        cmbSITPIS.Enabled = True
                        cmbSITPISSaida.Enabled = True
                        txtLRealPISAliq.Enabled = True
                        txtLRealPISAliqSaida.Enabled = True
                        txtLRealPISValor.Enabled = True
                        txtLRealPISMonofasico.Enabled = True
                        txtLPresPISAliq.Enabled = True
                        txtLPresPISValor.Enabled = True
                        txtLPresPISMonofasico.Enabled = True
                        txtLeiPIS.Enabled = True
                        txtNatRecPIS.Enabled = True
                        txtNatRecPisInd.Enabled = True
                        cmbSITCOFINS.Enabled = True
                        cmbSITCOFINSSaida.Enabled = True
                        txtLRealCOFINSAliq.Enabled = True
                        txtLRealCOFINSAliqSaida.Enabled = True
                        txtLRealCOFINSValor.Enabled = True
                        txtLRealCOFINSMonofasico.Enabled = True
                        txtLPresCOFINSAliq.Enabled = True
                        txtLPresCOFINSValor.Enabled = True
                        txtLPresCOFINSMonofasico.Enabled = True
                        txtLeiCOFINS.Enabled = True
                        txtNatRecCOFINS.Enabled = True
                        txtNatRecCofinsInd.Enabled = True
                        txtUnidPISCofins.Enabled = True
                        txtICMSPauta.Enabled = True
                        txtValorICMSPauta.Enabled = True
                        txtLeiICMSPauta.Enabled = True
                        txtCSTCofinsLP.Enabled = True
                        txtCSTPisSaidasLP.Enabled = True
                        txtCSTCofinsLP.Enabled = True
                        txtCSTCofinsSaidasLP.Enabled = True
                        '
                        txtVigenciaFinal.ReadOnly = False
                        ' Enabling is not enough for the text boxes: an enabled box that is
                        ' ReadOnly still refuses typing, so ReadOnly is cleared as well.
                        txtcEnq.ReadOnly = False
                        txtIPI.ReadOnly = False
                        txtValorIPIPauta.ReadOnly = False
                        txtLeiIPI.ReadOnly = False
                        txtLRealPISAliq.ReadOnly = False
                        txtLRealPISAliqSaida.ReadOnly = False
                        txtLRealPISValor.ReadOnly = False
                        txtLRealPISMonofasico.ReadOnly = False
                        txtLPresPISAliq.ReadOnly = False
                        txtLPresPISValor.ReadOnly = False
                        txtLPresPISMonofasico.ReadOnly = False
                        txtLeiPIS.ReadOnly = False
                        txtNatRecPIS.ReadOnly = False
                        txtNatRecPisInd.ReadOnly = False
                        txtLRealCOFINSAliq.ReadOnly = False
                        txtLRealCOFINSAliqSaida.ReadOnly = False
                        txtLRealCOFINSValor.ReadOnly = False
                        txtLRealCOFINSMonofasico.ReadOnly = False
                        txtLPresCOFINSAliq.ReadOnly = False
                        txtLPresCOFINSValor.ReadOnly = False
                        txtLPresCOFINSMonofasico.ReadOnly = False
                        txtLeiCOFINS.ReadOnly = False
                        txtNatRecCOFINS.ReadOnly = False
                        txtNatRecCofinsInd.ReadOnly = False
                        txtUnidPISCofins.ReadOnly = False
                        txtICMSPauta.ReadOnly = False
                        txtValorICMSPauta.ReadOnly = False
                        txtLeiICMSPauta.ReadOnly = False
                        txtCSTCofinsLP.ReadOnly = False
                        txtCSTPisSaidasLP.ReadOnly = False
                        txtCSTCofinsLP.ReadOnly = False
                        txtCSTCofinsSaidasLP.ReadOnly = False
                        ' The state-tax grid becomes editable. Together with the two item buttons
                        ' below, this lets rows be added and removed by hand.
                        dtgIEstadual.ReadOnly = False
                        '
                        btnNovoItem.Enabled = True
                        btnExcluirItem.Enabled = True
                        '
                        For pacote As Integer = dtgIEstadual.RowCount - 1 To 0 Step -1
                            ' The loop runs from the last row down, so RemoveAt does not shift
                            ' rows still to be visited. The uncommitted new-row placeholder cannot
                            ' be removed, so it is skipped.
                            Try
                                If Not dtgIEstadual.Rows(pacote).IsNewRow Then
                                    dtgIEstadual.Rows.RemoveAt(pacote)
                                End If
                            Catch ex As Exception
                                Dim str1 As String = ex.Message
                                ' This rethrow sits outside any Try in this method, so it leaves
                                ' the click handler with JaClicouEmValidar not set.
                                Throw New Exception("Mensagem do Processamento: " & str1)
                            End Try
                        Next
                        '
                        JaClicouEmValidar = True
                        ' Returning here also skips the final block that disables btnNovoItem and
                        ' btnExcluirItem, so they stay enabled for manual entry.
                        Exit Sub
                    End If
                End If
                '
            End If

            ' This local shadows the public field of the same name, so the field is not updated by
            ' this method.
            Dim ProdutoReferencialSPED As String = ""

            ' The lookup below also receives the code split into its first four and next four
            ' characters. For example, "22021000" passes "2202" and "1000", and a 12-character
            ' code passes its first eight characters the same way, along with the literal "C".
            Dim clsProduto As Produtos = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            ' [08/04/21] ICMS - INICIO
            ProdutoReferencialSPED = clsProduto.RecuperaImpostosMatriz(txtProdutoReferencialSPED.Text.Trim, Mid(txtProdutoReferencialSPED.Text.Trim, 1, 4), Mid(txtProdutoReferencialSPED.Text.Trim, 5, 4), "C", CaixaEntrada, IndAtiv, RegimeEspecialICMS, RegimeEspecialICMSDePara, RegimeEspecialICMS2, RegimeBenefEspICMS)
            ' [08/04/21] ICMS - FIM

            If Not ProdutoReferencialSPED.Trim.Length <> 0 Then
                ' The double negative above is true only when the lookup returned an empty or
                ' blank string. In that case the tax fields and the typed code are both cleared.
                MsgBox("Não Foi Possível Validar este Código Referencial de Impostos", MsgBoxStyle.Critical, "MENSAGEM")
                LimpaTelaImpostos()
                txtProdutoReferencialSPED.Text = ""
            Else
                ' Besides a real code, the lookup can answer with the markers "NAO_TEM" or
                ' "TEM_MULTIPLOS". Only a real code, or a non-empty pick from the picker, sets
                ' this flag.
                Dim ReferencialSelecionado As Boolean = False
                '
                If Not ProdutoReferencialSPED = "NAO_TEM" And Not ProdutoReferencialSPED = "TEM_MULTIPLOS" Then
                    ' existe um Codigo de Referencial valido
                    '
                    txtProdutoReferencialSPED.Text = ProdutoReferencialSPED
                    ' The returned code replaces what was typed, so the field shows the matrix's
                    ' code rather than the user's entry.
                    ReferencialSelecionado = True
                    '
                ElseIf ProdutoReferencialSPED = "TEM_MULTIPLOS" Then

                    Dim pastaTemporaria As String = ""
                    Dim usaTAGProdutoGenerico As Boolean = True

                    If Not usaTAGProdutoGenerico Then
                        If MsgBox("Deseja incluir TAGs para Refinar a Pesquisa dos Referenciais?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.Yes Then
                            pastaTemporaria = InputBox("Entre com as TAGs separadas por Ponto e Vírgula", "TAGs dos Referenciais", "")
                        End If
                    End If

                    ' The picker is modal. If it closes without a choice, SelecionadoCodigo is
                    ' empty, ReferencialSelecionado stays False and the "no rule" branch runs. In
                    ' that case the e-mail flag is not set.
                    Dim tela As frmProdutoReferencial = New frmProdutoReferencial
                    ' The picker receives the table name, the connections and the same inbox and
                    ' ICMS regime values that RecuperaImpostosMatriz received, plus UF,
                    ' Centralizador and the extra activity values.
                    tela.Tabela = "EFDMatrizProdutos"
                    tela.ConnectionStringDB = MySettingsConnectionStringMYGASGER
                    tela.NotaFiscalSQL = "S"
                    ' This is the first 8 characters of the typed code. For example,
                    ' "220210001234" gives "22021000".
                    tela.DescricaoDefault = Mid(txtProdutoReferencialSPED.Text.Trim, 1, 4) & Mid(txtProdutoReferencialSPED.Text.Trim, 5, 4)
                    tela.TAGs = pastaTemporaria
                    tela.RestringirVigenciaParaEFDMatrizProdutos = True
                    tela.CaixaEntrada = CaixaEntrada
                    tela.Centralizador = Centralizador
                    tela.UF = UF
                    tela.IndAtiv = IndAtiv
                    tela.IndAtiv1 = IndAtiv1
                    tela.IndAtiv2 = IndAtiv2

                    ' [08/04/21] ICMS - INICIO
                    tela.RegimeEspecialICMS = RegimeEspecialICMS
                    tela.RegimeEspecialICMS2 = RegimeEspecialICMS2
                    tela.RegimeBenefEspICMS = RegimeBenefEspICMS
                    tela.RegimeEspecialICMSDePara = RegimeEspecialICMSDePara
                    ' [08/04/21] ICMS - FIM

                    tela.CaixaEntradaUF = CaixaEntradaUF
                    tela.VincularCaixaEntradaProdutosCB = VincularCaixaEntradaProdutosCB
                    tela.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
                    tela.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
                    tela.ConnectionStringSPED = ConnectionStringSPED
                    tela.ShowDialog()
                    '
                    ProdutoReferencialSPED = tela.SelecionadoCodigo.Trim
                    ' Whatever the picker returns, including an empty string, overwrites the typed
                    ' code.
                    txtProdutoReferencialSPED.Text = ProdutoReferencialSPED
                    '
                    If txtProdutoReferencialSPED.Text.Trim.Length <> 0 Then
                        ReferencialSelecionado = True
                    End If
                    '
                End If
                '
                If ReferencialSelecionado Then
                    Dim dsImpostos As DataSet = New DataSet
                    Dim strRetorno As String = ""
                    ' SelectRegistroCompleto fills dsImpostos in "M" mode for the chosen code,
                    ' which is passed twice. The dataset and strRetorno then go to
                    ' CarregaImpostos, so the screen is loaded before the check below.
                    clsProduto.SelectRegistroCompleto("M", dsImpostos, ProdutoReferencialSPED, IndAtiv, txtDataReferencia.Value, CaixaEntrada, VincularCaixaEntradaProdutosCB, strRetorno, IndAtiv1, IndAtiv2, ProdutoReferencialSPED, RegimeEspecialICMS, RegimeEspecialICMSDePara, RegimeEspecialICMS2, RegimeBenefEspICMS, CaixaEntradaUF)
                    CarregaImpostos(dsImpostos, strRetorno, "M")
                    '
                    If dsImpostos.Tables("ProdutosSefaz").Rows.Count = 0 Then
                        ' The code counts as valid only when ProdutosSefaz came back with at least
                        ' one row. Otherwise the taxes just loaded and the code are cleared.
                        MsgBox("Não Foi Possível Validar este Código Referencial! Não ha Impostos Estaduais", MsgBoxStyle.Critical, "MENSAGEM")
                        LimpaTelaImpostos()
                        txtProdutoReferencialSPED.Text = ""
                    Else
                        MsgBox("Codigo Referencial do Imposto Validado Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                        ' The protocol grid is refreshed for the validated code with the current
                        ' values of ChkVigenciaConcluidaProtocolo, cmbFiltroUFOrigem and
                        ' cmbFiltroUFDestino, and is then formatted.
                        clsProduto.PopularGridProtocolo(DataGridView3, UF, ProdutoReferencialSPED, IndAtiv, ChkVigenciaConcluidaProtocolo.Checked, cmbFiltroUFOrigem.Text, cmbFiltroUFDestino.Text)
                        FormataGridProtocolos()
                    End If
                    '
                Else
                    '
                    txtProdutoReferencialSPED.Text = ""
                    ' This is reached after a "NAO_TEM" answer or an empty pick from the picker,
                    ' and both cases clear the code and the tax fields.
                    MsgBox("Este NCM não possui uma regra tributária definida na coleção de impostos. O processo será realizado automaticamente se a opção Assumir NCM próprio e não da Exemplar Software estiver desmarcada.", MsgBoxStyle.Critical, "MENSAGEM")
                    LimpaTelaImpostos()
                    ' Only the "NAO_TEM" marker asks for the product-group e-mail. An empty pick
                    ' from the multiple-choice screen does not.
                    If ProdutoReferencialSPED = "NAO_TEM" Then
                        PrecisaEnviarEmailGrupoProdutos = True
                    End If
                    '
                End If
                '
            End If
        End If

        ' selecionei um Codigo de Referencial
        If txtProdutoReferencialSPED.Text <> "" And txtProdutoReferencialSPED.Text <> "12345678.999" Then
            ' FindString matches by prefix and returns -1 when nothing starts with the text, which
            ' leaves no selection. A changed chapter index raises the chapter handler, which
            ' reloads cmbNCMItem, so the item search below runs on the new list. If the index is
            ' unchanged, the old list is kept.
            cmbNCMCapitulo.SelectedIndex = cmbNCMCapitulo.FindString(Mid(txtProdutoReferencialSPED.Text.Trim, 1, 4))
            ' The item is found by characters 5 to 8. For example, "22021000" selects the first
            ' item whose text starts with "1000".
            cmbNCMItem.SelectedIndex = cmbNCMItem.FindString(Mid(txtProdutoReferencialSPED.Text.Trim, 5, 4))
        End If
        '
        JaClicouEmValidar = True
        '
        If EfetivamenteTemPRD Then
            ' Every path that reaches this point turns the item buttons off when
            ' EfetivamenteTemPRD is True. Only the wildcard path left earlier with them still
            ' enabled.
            btnNovoItem.Enabled = False
            btnExcluirItem.Enabled = False
        End If
        '
    End Sub
End Class

' Saves a service invoice from this form and handles the form events that support the save.
' btnSalvar_Click checks permission, the historical-database flag, a closed period and a future
' issue date. In interactive mode it also runs the PIS/COFINS and document-number checks. It then
' copies the controls and the participant fields into an NFServico and calls SalvarNotaGeral,
' either as an insert or as an update depending on whether TrataCamposChave has locked the key
' fields. The participant link and the LostFocus handler fill the participant fields, and
' LimpaTela resets everything. When modoBackground is set, prompts are skipped and save errors are
' rethrown to the caller.
Imports RalvaNia
Imports MideFen.MySettings
Imports Microsoft.Office.Interop
Imports System.Security
Imports System.Web
Imports TORROREXCripto
Imports MideFen.nsMonitoraArquivosSPED

Partial Public Class frmNFServico
    Inherits System.Windows.Forms.Form

    Public Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click

        ' Any permission value other than "S", including an empty one, blocks saving. This message
        ' is shown even in background mode.
        If Not MySettingsPermNotaServico = "S" Then
            MsgBox("Voce Não Tem Permissão Para Manutenção de Notas de Serviço.", vbCritical, "MENSAGEM")
            Exit Sub
        End If

        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", vbExclamation, "MENSAGEM")
            Exit Sub
        End If

        ' OperacaoProibida marks a competence that is closed. Only this check stays silent when
        ' running in background.
        If OperacaoProibida Then
            If Not modoBackground Then
                MsgBox("Operação Não Permitida! Competência Selecionada Já se Encontra Fechada/Encerrada", vbExclamation, "MENSAGEM")
            End If
            Exit Sub

        End If


        ' Both dates are formatted as yyyy/MM/dd, so comparing the strings gives the same order as
        ' comparing the dates. Only the day counts; the time of day is ignored.
        If Format(txtDT_DOC.Value, "yyyy/MM/dd") > Format(Date.Now, "yyyy/MM/dd") Then
            MsgBox("Não é Possível Lançar um Documento com a Data de Emissão MAIOR que a Data de Hoje.", vbCritical, "MENSAGEM")
            Exit Sub
        End If

        ' The save stops without any message while a grid cell is still being edited, so the user
        ' has to finish the edit and click again.
        If DataGridItens.IsCurrentCellInEditMode Then
            Exit Sub
        Else
            ' The flag is cleared before validation runs, so it stays cleared even when a check
            ' below aborts the save.
            PerguntarSalvar = False

            ' All of the checks in this block run only interactively. A background save goes
            ' straight to building the note.
            If Not modoBackground Then

                If Not Consistencias() Then
                    Exit Sub
                End If

                'bloco -  validação dos Campos do PIS/COFINS

                If Not cmbTipoOperacao.Text = "0-Serviço Contratado" Then
                    ' Val reads only "." as the decimal mark, so commas are replaced first;
                    ' "12,50" becomes "12.50", which gives 12.5. This branch only informs the user
                    ' and does not stop the save.
                    If (Val(txtVL_PIS_RET.Text.Trim.Replace(",", ".")) <> 0) Or (Val(txtVL_COFINS_RET.Text.Trim.Replace(",", ".")) <> 0) Then

                        MsgBox("ATENÇÃO! Os Valores de Retenção do PIS/COFINS são MERAMENTE INFORMATIVOS conforme Manual do EFD, devendo os Valores Serem Lançados no Registro F600", vbInformation, "MENSAGEM")
                    End If

                End If


                ' PIS and COFINS retentions must be given together. A retention of PIS 10 with
                ' COFINS 0 aborts here, and the reverse case aborts at the next check.
                If (Val(txtVL_PIS_RET.Text.Trim.Replace(",", ".")) <> 0) And (Val(txtVL_COFINS_RET.Text.Trim.Replace(",", ".")) = 0) Then
                    MsgBox("ATENÇÃO!  Valores de Retenção do COFINS Deve ser informado quando Retenção de PIS foi Informado.", vbInformation, "MENSAGEM")
                    Exit Sub
                End If

                If (Val(txtVL_PIS_RET.Text.Trim.Replace(",", ".")) = 0) And (Val(txtVL_COFINS_RET.Text.Trim.Replace(",", ".")) <> 0) Then
                    MsgBox("ATENÇÃO!  Valores de Retenção do PIS Deve ser informado quando Retenção de COFINS foi Informado.", vbInformation, "MENSAGEM")
                    Exit Sub
                End If

                ' Unlike the retention checks, a mismatch between the PIS and COFINS values only
                ' warns the user and the save continues.
                If (Val(txtVL_PIS.Text.Trim.Replace(",", ".")) <> 0) And (Val(txtVL_COFINS.Text.Trim.Replace(",", ".")) = 0) Then
                    MsgBox("ATENÇÃO! Valores do COFINS Não Informado quando Valor do PIS foi Informado.", vbInformation, "MENSAGEM")
                End If

                If (Val(txtVL_PIS.Text.Trim.Replace(",", ".")) = 0) And (Val(txtVL_COFINS.Text.Trim.Replace(",", ".")) <> 0) Then
                    MsgBox("ATENÇÃO! Valores do PIS Não Informado quando Valor do COFINS foi Informado.", vbInformation, "MENSAGEM")
                End If

                ' This comparison runs before the document number is stripped below, so "1.234"
                ' and "1234" are treated as different here.
                If txtNUM_DOC.Text.Trim = txtCOD_PART.Text.Trim Then

                    MsgBox("ATENÇÃO! O número do documento e o número do CNPJ do Participante tem o mesmo valor.", vbInformation, "MENSAGEM")
                    Exit Sub

                End If

                ' The control itself is rewritten, so NUM_DOC below receives the stripped value;
                ' "1.234" becomes "1234" before the IsNumeric test.
                txtNUM_DOC.Text = txtNUM_DOC.Text.Trim.Replace(",", "").Replace(".", "")
                If Not IsNumeric(txtNUM_DOC.Text.Trim) Then
                    MsgBox("ATENÇÃO! O número do documento não é um valor númerico.", vbInformation, "MENSAGEM")
                    Exit Sub
                End If


                'fim do bloco



            End If

            Dim Msg As String
            Dim NotaServico As NFServico
            ' The competence year and month, the entry box and the TSPED flag are fixed when the
            ' object is built. The properties are then filled from the form.
            NotaServico = New NFServico(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, txtCompetencia.Value.Year, Me.txtCompetencia.Value.Month, Me.CaixaEntrada, TSPED)
            NotaServico.CaixaEntrada = Me.CaixaEntrada

            ' Combo items begin with their code, so the leading characters are taken. For example,
            ' "1 - ..." gives "1".
            NotaServico.IND_OPER = Mid(cmbIND_OPER.Text, 1, 1)
            NotaServico.IND_EMIT = Mid(cmbIND_EMIT.Text, 1, 1)

            NotaServico.COD_PART = txtCOD_PART.Text.Trim
            NotaServico.COD_SIT = Mid(cmbCOD_SIT.Text, 1, 2)

            ' With no situation selected, Mid returns "" and the code falls back to "00".
            If NotaServico.COD_SIT.Trim.Length = 0 Then
                NotaServico.COD_SIT = "00"
            End If
            NotaServico.SER = txtSER.Text.Trim
            NotaServico.OSUB = txtSUB.Text.Trim
            NotaServico.NUM_DOC = txtNUM_DOC.Text.Trim
            NotaServico.CHV_NFSE = txtCHV_NFSE.Text.Trim
            NotaServico.Discriminacao = txtDiscriminacao.Text.Trim
            NotaServico.DT_DOC = txtDT_DOC.Value.ToString().Trim
            NotaServico.DT_EXE_SERV = txtDT_EXE_SERV.Value.ToString.Trim
            NotaServico.DT_PGTO = txtDT_PGTO.Value.ToString.Trim
            NotaServico.VL_DOC = txtVL_DOC.Text.Trim.Trim
            NotaServico.IND_PGTO = Mid(cmbIND_PGTO.Text, 1, 1)
            NotaServico.VL_DESC = txtVL_DESC.Text.Trim.Trim
            NotaServico.VL_BC_PIS = txtVL_BC_PIS.Text.Trim
            NotaServico.VL_PIS = txtVL_PIS.Text.Trim.Trim
            NotaServico.VL_BC_COFINS = txtVL_BC_COFINS.Text.Trim
            NotaServico.VL_COFINS = txtVL_COFINS.Text.Trim.Trim
            NotaServico.VL_PIS_RET = txtVL_PIS_RET.Text.Trim.Trim
            NotaServico.VL_COFINS_RET = txtVL_COFINS_RET.Text.Trim.Trim

            ' When the first character of the operation is 0, the ISS value is forced to 0 and the
            ' ISS retention comes from the form. Otherwise the ISS value is kept, and the
            ' retention is kept only for the one fixed entry-box value; for any other entry box it
            ' is zeroed.
            If Mid(cmbIND_OPER.Text, 1, 1) = 0 Then
                NotaServico.ISS_RET = txtISS_RET.Text.Trim
                NotaServico.VL_ISS = 0
            Else
                If Me.CaixaEntrada = "12391646000126" Then
                    NotaServico.VL_ISS = txtVL_ISS.Text.Trim
                    NotaServico.ISS_RET = txtISS_RET.Text.Trim
                Else
                    NotaServico.VL_ISS = txtVL_ISS.Text.Trim
                    NotaServico.ISS_RET = 0
                End If
            End If

            NotaServico.VL_IRRF_RET = txtVL_IRRF_RET.Text.Trim
            NotaServico.VL_INSS_RET = txtVL_INSS_RET.Text.Trim
            NotaServico.VL_CSLL_RET = txtVL_CSLL_RET.Text.Trim
            NotaServico.CodContribuicao = Mid(cmbCodContribuicao.Text, 1, 2)
            NotaServico.NatRecPIS = txtNatRecPIS.Text.Trim
            NotaServico.NatRecCOFINS = txtNatRecCOFINS.Text.Trim

            NotaServico.CodCred = Mid(cmbCodCred.Text, 1, 3)
            NotaServico.COD_ATIV_ECON = Mid(cmbCOD_ATIV_ECON.Text, 1, 8)
            NotaServico.OrigemInformacao = OrigemInformacao
            NotaServico.Cod_Servico = txtCod_Servico.Text.Trim
            NotaServico.Aliq_ISS = txtAliq_Iss.Text.Trim
            ' The item code is the text of the label before its first "-". For example, "123 -
            ' Service" gives "123", and an empty label gives "".
            NotaServico.COD_ITEM = lblProdutoServico.Text.Split("-")(0).Trim

            ' Automatic calculation wins when both boxes are checked. With neither box checked the
            ' type is "N".
            If chkCalculaRetencao.Checked Then
                NotaServico.TipoRetencao = "A"
            Else
                If chkRetencoesManuais.Checked Then
                    NotaServico.TipoRetencao = "M"
                Else
                    NotaServico.TipoRetencao = "N"
                End If
            End If

            ' These form fields are filled by lnkCadParticipante_LinkClicked when a participant is
            ' picked from the registry.
            NotaServico.RazaoSocial = RazaoSocial
            NotaServico.Endereco = Endereco
            NotaServico.Numero = Numero
            NotaServico.Bairro = Bairro
            NotaServico.CodMunicipio = CodMunicipio
            NotaServico.CodPais = CodPais
            NotaServico.IE = IE
            NotaServico.Suframa = Suframa

            NotaServico.COMPL = COMPL
            NotaServico.UFPart = UFPart

            'pegar dados participante
            Dim Part As Participante

            Part = New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            Part.PesquisaDadosParticipante(txtCOD_PART.Text)

            'verifica se dados do participantenão retornaram para preenchimento
            If RazaoSocial.Length = 0 Then
                NotaServico.RazaoSocial = Part.RazaoSocial
                NotaServico.Endereco = Part.Endereco
                NotaServico.Numero = Part.Nro
                NotaServico.Bairro = Part.Bairro
                NotaServico.CodMunicipio = Part.CodigoCidade
                NotaServico.CodPais = Part.CodigoPais
                NotaServico.IE = Part.IE
                NotaServico.Suframa = Part.Suframa
                NotaServico.COMPL = Part.Complemento
                NotaServico.UFPart = Part.UF
            End If
            ' In interactive mode the origin set above from the form field is overridden with "D".
            ' A background save keeps the form's value.
            If Not modoBackground Then
                NotaServico.OrigemInformacao = "D"

                ' A PIS base larger than the document total blocks the save. For example, a total
                ' of 100 with a base of 150 stops here.
                If Val(txtVL_DOC.Text.Trim.Replace(",", ".")) < Val(txtVL_BC_PIS.Text.Trim.Replace(",", ".")) Then
                    MsgBox("Valor Total da Nota Fiscal Inferior a Base de Cálculo do PIS", vbInformation, "MENSAGEM")
                    Exit Sub
                End If

                Dim RetMsgError As String
                Dim RetMsgFinalExibe As String
                Dim Separador As String
                Dim VetorErro() As String
                Dim Y As Integer

                RetMsgError = ""
                ' The item checks return their errors joined by "|". An empty result means the
                ' grid passed.
                RetMsgError = RetMsgError + NotaServico.ConsistenciasItensGeral(DataGridItens)

                If RetMsgError.Trim.Length <> 0 Then

                    ' The last character is dropped before the text is split on "|", and each
                    ' piece is shown on its own line of a single message.
                    RetMsgError = RetMsgError.Substring(0, RetMsgError.Length - 1)
                    RetMsgFinalExibe = ""

                    Separador = "|"
                    VetorErro = RetMsgError.Split(Separador)
                    For Y = 0 To UBound(VetorErro, 1)
                        RetMsgFinalExibe = RetMsgFinalExibe + VetorErro(Y) + vbCrLf
                    Next
                    MsgBox(RetMsgFinalExibe, vbExclamation, "MENSAGEM")

                    Exit Sub
                End If


                ' Style 36 is vbYesNo (4) plus vbQuestion (32), and the first button is the
                ' default. Answering No cancels the save.
                If MsgBox("Deseja Salvar o Registro?", 36 + vbDefaultButton1, "MENSAGEM") = vbNo Then
                    Exit Sub
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim TipoSalvar As String

                TipoSalvar = "I"
                Msg = "Inclusão Efetuada Com Sucesso"
                ' TrataCamposChave(True) disables the key fields, including the document number,
                ' when an existing note is loaded. A disabled number therefore means an update
                ' ("A"), and an enabled one means an insert ("I").
                If txtNUM_DOC.Enabled = False Then
                    TipoSalvar = "A"
                    Msg = "Alteração Efetuada Com Sucesso"
                End If

                ' The competence text is read as MM/yyyy. Characters 4 to 7 give the year and the
                ' first two give the month, and the status is updated before the note is saved.
                If Me.TSPED = "S" Then
                    Dim Controle As New TSPEDCompetencia(ConnectionStringSPED)

                    Controle.AtualizaStatusAcaoCompetencia(Me.CaixaEntrada, _
                                                           Mid(txtCompetencia.Text.Trim, 4, 4), _
                                                           Mid(txtCompetencia.Text.Trim, 1, 2), _
                                                           MySettingsUsuarioLogin, False, False, "")

                End If

                ' If this call throws, the Catch below restores the cursor. It then either shows
                ' the error or rethrows it in background mode.
                NotaServico.SalvarNotaGeral(TipoSalvar, DataGridItens, False, modoBackground, BaseSPED, MySettingsUsuarioLogin)

                If Not modoBackground Then
                    Me.Cursor = Cursors.Default

                    MsgBox(Msg, vbExclamation, "MENSAGEM")

                    If TipoSalvar = "I" Then


                        ' The F600 prompt appears only after an insert that has a PIS or COFINS
                        ' retention and whose operation type is not "0-Serviço Contratado". This
                        ' matches the informational warning shown before saving.
                        If ((Val(txtVL_PIS_RET.Text.Trim.Replace(",", ".")) <> 0) Or (Val(txtVL_COFINS_RET.Text.Trim.Replace(",", ".")) <> 0)) And Not cmbTipoOperacao.Text = "0-Serviço Contratado" Then

                            If MsgBox("ATENÇÃO! Deseja Efetuar Agora os Lançamentos dos Valores de Retenção do PIS/COFINS para o Registro F600?", vbQuestion + vbYesNo, "MENSAGEM") = vbYes Then

                                Dim FrmF600 As frmF600
                                FrmF600 = New frmF600

                                FrmF600.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
                                FrmF600.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
                                FrmF600.MySettingsEstaServidorHistorico = MySettingsEstaServidorHistorico
                                FrmF600.MySettingsExercicioEscolhido = MySettingsExercicioEscolhido
                                FrmF600.ConnectionStringSPED = ConnectionStringSPED
                                ' The F600 form receives the connection settings, the entry box,
                                ' the participant code and the retention values. It opens modally
                                ' with action "NF".
                                FrmF600.CaixaEntrada = Me.CaixaEntrada

                                FrmF600.nfCNPJ = txtCOD_PART.Text
                                If cmbTipoOperacao.Text = "0-Serviço Contratado" Then
                                    FrmF600.nfVL_RET_PIS = "0"
                                    FrmF600.nfVL_RET_COFINS = "0"
                                    FrmF600.nfVL_BC_RET = "0"
                                Else

                                    FrmF600.nfVL_RET_PIS = txtVL_PIS_RET.Text.Trim
                                    FrmF600.nfVL_RET_COFINS = txtVL_COFINS_RET.Text
                                    FrmF600.nfVL_BC_RET = txtVL_BC_PIS.Text
                                End If


                                FrmF600.Acao = "NF"

                                FrmF600.ShowDialog()

                            Else
                                MsgBox("Faça o Lançamento das Retenções no Registro F600 tão logo quanto Possível", vbExclamation, "MENSAGEM")
                            End If

                        End If

                    End If

                    ' The refresh handler is called with the same sender and event arguments after
                    ' every interactive save.
                    btnRefresh_Click(sender, e)


                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                ' In background mode the exception is passed on to the caller.
                If Not modoBackground Then
                    MsgBox(ex.Message, vbCritical, "MENSAGEM")
                Else
                    Throw
                End If
            End Try
        End If
    End Sub


    ''' <summary>
    ''' The grid reuses its combo editor, so its DataSource is cleared before the CST list is
    ''' rebuilt. The editor defaults to "01", and the current cell's value then replaces that
    ''' default when one exists. The editor is kept in cmbEdit until the cell is left.
    ''' </summary>
    Private Sub DataGridItens_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridItens.EditingControlShowing
        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            cmbEdit = CType(e.Control, DataGridViewComboBoxEditingControl)

            If Not cmbEdit Is Nothing Then
                If Me.DataGridItens.CurrentCell.OwningColumn.Name = "CST_PIS" Then
                    cmbEdit.DataSource = Nothing
                    Funcoes.CriaComboTributacaoPIS(Nothing, Nothing, cmbEdit, "T")
                    cmbEdit.SelectedValue = "01"

                ElseIf Me.DataGridItens.CurrentCell.OwningColumn.Name = "CST_COFINS" Then

                    cmbEdit.DataSource = Nothing
                    Funcoes.CriaComboTributacaoCOFINS(Nothing, Nothing, cmbEdit, "T")
                    cmbEdit.SelectedValue = "01"

                End If
                cmbEdit.DropDownStyle = ComboBoxStyle.DropDownList
                If Not Me.DataGridItens.CurrentCell.Value Is Nothing Then
                    cmbEdit.SelectedValue = Me.DataGridItens.CurrentCell.Value
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Dropping the reference means a later EditingControlShowing always sets the editor up again
    ''' from scratch.
    ''' </summary>
    Private Sub DataGridItens_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridItens.CellLeave
        If Not cmbEdit Is Nothing Then
            cmbEdit = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The participant code is checked against the registry, using the SPED database when BaseSPED
    ''' is set and the centralizer database otherwise. An unknown code is cleared and focus returns
    ''' to the field; the message is suppressed in background mode, but the field is still cleared.
    ''' </summary>
    Public Sub txtCOD_PART_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCOD_PART.LostFocus
        Dim xPart As Participante
        If txtCOD_PART.Text.Trim.Length <> 0 Then
            xPart = New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, IIf(BaseSPED, ConnectionStringSPED, MySettingsConnectionStringCENTRALIZADOR))
            lblCOD_PART.Text = xPart.SelectItem(txtCOD_PART.Text.Trim)
            If lblCOD_PART.Text.Trim.Length = 0 Then
                If Not modoBackground Then MsgBox("Código do Participante não Localizado no Cadastro!", vbInformation, "MENSAGEM")
                txtCOD_PART.Text = ""
                txtCOD_PART.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Both dependent combos are first reset to index 0 and disabled. An operation starting with
    ''' "0" enables the credit code and selects emitter index 1. An operation starting with "1"
    ''' enables the contribution code, preselects the item whose first two characters equal
    ''' CodContribuicao and selects emitter index 0. Any other text leaves both combos disabled.
    ''' </summary>
    Private Sub cmbIND_OPER_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIND_OPER.SelectedIndexChanged
        Dim i As Integer

        cmbCodContribuicao.Enabled = False
        cmbCodContribuicao.SelectedIndex = 0
        cmbCodCred.Enabled = False
        cmbCodCred.SelectedIndex = 0

        If Mid(cmbIND_OPER.Text, 1, 1) = "0" Then
            cmbCodCred.Enabled = True
            cmbIND_EMIT.SelectedIndex = 1

        ElseIf Mid(cmbIND_OPER.Text, 1, 1) = "1" Then
            cmbCodContribuicao.Enabled = True
            For i = 0 To cmbCodContribuicao.Items.Count - 1

                If Mid(cmbCodContribuicao.Items.Item(i).ToString(), 1, 2) = CodContribuicao Then
                    cmbCodContribuicao.SelectedIndex = i
                    Exit For
                End If
            Next
            cmbIND_EMIT.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' The grid's columns are removed as well as its rows, so the grid must be rebuilt before it is
    ''' used again. The series defaults to "A".
    ''' </summary>
    Private Sub LimpaTela()
        PerguntarSalvar = False
        cmbIND_OPER.SelectedIndex = -1
        cmbCOD_SIT.SelectedIndex = -1
        cmbIND_EMIT.SelectedIndex = -1
        cmbIND_PGTO.SelectedIndex = -1
        cmbCOD_ATIV_ECON.SelectedIndex = -1

        txtCOD_PART.Text = ""
        lblCOD_PART.Text = ""
        txtSER.Text = "A"
        txtSUB.Text = ""
        txtNUM_DOC.Text = ""
        txtCHV_NFSE.Text = ""
        txtDiscriminacao.Text = ""
        txtDT_EXE_SERV.Value = Now
        txtDT_PGTO.Value = Now
        txtDT_DOC.Value = Now
        txtVL_DOC.Text = ""
        txtVL_BC_PIS.Text = ""
        txtVL_BC_COFINS.Text = ""
        txtVL_PIS.Text = ""
        txtVL_COFINS.Text = ""
        txtVL_ISS.Text = ""
        txtVL_DESC.Text = ""
        txtVL_PIS_RET.Text = ""
        txtVL_COFINS_RET.Text = ""
        txtNatRecPIS.Text = ""
        txtNatRecCOFINS.Text = ""
        txtVL_IRRF_RET.Text = ""
        txtISS_RET.Text = ""
        txtVL_INSS_RET.Text = ""
        txtVL_CSLL_RET.Text = ""
        txtCod_Servico.Text = ""
        txtAliq_Iss.Text = ""
        txtTotalPCC.Text = ""
        lblProdutoServico.Text = ""
        chkRetencoesManuais.Checked = False
        chkCalculaRetencao.Checked = False


        DataGridItens.DataSource = Nothing
        DataGridItens.Rows.Clear()
        DataGridItens.Columns.Clear()

        ' Passing False unlocks the key fields, so the next save is treated as an insert.
        TrataCamposChave(False)

    End Sub

    ''' <summary>
    ''' All key fields are enabled first and then disabled only when Desabilita is True, so one call
    ''' both locks and unlocks them.
    ''' </summary>
    Private Sub TrataCamposChave(ByVal Desabilita As Boolean)
        cmbIND_OPER.Enabled = True
        cmbIND_EMIT.Enabled = True
        txtCOD_PART.Enabled = True
        cmbCOD_SIT.Enabled = True
        txtSER.Enabled = True
        txtSUB.Enabled = True
        txtNUM_DOC.Enabled = True
        If Desabilita Then
            cmbIND_OPER.Enabled = False
            cmbIND_EMIT.Enabled = False
            txtCOD_PART.Enabled = False
            cmbCOD_SIT.Enabled = False
            txtSER.Enabled = False
            txtSUB.Enabled = False
            txtNUM_DOC.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The participant registry opens modally in prompt mode. When it returns a code, its fields
    ''' are stored in this form's participant fields, which btnSalvar_Click copies into the note.
    ''' The LostFocus handler is then called to validate the code and fill its label.
    ''' </summary>
    Private Sub lnkCadParticipante_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCadParticipante.LinkClicked

        Dim xPart As New frmTORROREXParticipante
        xPart.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        xPart.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        xPart.MySettingsIDCentralizador = MySettingsIDCentralizador
        xPart.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        xPart.EstaServidorHistorico = MySettingsEstaServidorHistorico

        xPart.Text = "Cadastro de Participantes -    (" + Me.CaixaEntrada + ")"
        xPart.CaixaEntrada = Me.CaixaEntrada
        xPart.ConnectionStringSPED = ConnectionStringSPED

        xPart.PromptNomePassado = ""
        xPart.ModoPrompt = True
        xPart.ShowDialog()
        If xPart.PromptCodigoRetorno.Trim.Length <> 0 Then
            txtCOD_PART.Text = xPart.PromptCodigoRetorno.Trim
            RazaoSocial = xPart.PromptRAZAOSOCIALRetorno.Trim
            Endereco = xPart.PromptPARTENDERECORetorno.Trim
            Numero = xPart.PromptPARTNUMRetorno.Trim
            Bairro = xPart.PromptPARTBAIRRORetorno.Trim
            CodMunicipio = xPart.PromptPARTCODMUNRetorno.Trim
            CodPais = xPart.PromptPARTCODPAISRetorno.Trim
            IE = xPart.PromptPARTIERetorno.Trim
            Suframa = xPart.PromptPARTSUFRAMARetorno.Trim
            COMPL = xPart.PromptPARTCOMPLRetorno.Trim
            UFPart = xPart.PromptPARTUFRetorno.Trim
            txtCOD_PART_LostFocus(sender, e)
        End If

    End Sub



End Class

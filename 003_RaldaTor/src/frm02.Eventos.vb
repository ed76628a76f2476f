Partial Public Class frm02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the code combos that LimpaTela and the save read, then lists the inboxes.
    ''' </summary>
    Private Sub frm02_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Funcoes is created before anything else because the combo builders below, Consistencias
        ' and the log export all call through this same instance.
        Funcoes = New MideFen.TORROREXMonitorFuncoes
        Funcoes.CriaComboUF(Me.cmbUF, False)
        ' In each item the code comes from the text before its dash, so these build combos whose
        ' values are "1", "2" and "3".
        PreencheCombo(cmbOptanteSimplesNacional, "1–Simples Nacional", "2–Simples Nacional (excesso sublimite rec. bruta)", "3–Regime Normal")
        PreencheCombo(cmbRegimeTributario, "1–Simples Nacional", "2–Simples Nacional (excesso sublimite rec. bruta)", "P-Cumulativo", "R–Não Cumulativo")
        PreencheCombo(cmbIndAtiv, "0-Industrial ou Equiparado a Industria", "1-Comércio Varejo", "2-Comércio Atacado")
        PreencheCombo(cmbPerfil, "A-Perfil A", "B-Perfil B", "C-Perfil C")
        PreencheCombo(cmbCLAS_ESTAB_IND, "00-Industrial - Transformação", "01-Industrial - Beneficiamento", "02-Industrial - Montagem", "03-Industrial - Acondicionamento ou Reacondicionamento", "04-Industrial - Renovação ou Recondicionamento", "05-Equiparado a Industrial - Por Opção", "06-Equiparado a Industrial - Importação Direta", "07-Equiparado a Industrial - Por Lei Específica", "08-Equiparado a Industrial - Não Enquadrado em 05, 06 ou 07", "09-Outros")
        PreencheCombo(cmbIndAtivSPEDFederal, "0-Industrial ou Equiparado a Industrial", "1-Prestador de Serviços", "2-Atividade de Comércio", "3-Pessoas Jurídicas da Lei nº 9.718/1998, art. 3º §§ 6º, 8º e 9º", "4-Atividade Imobiliária", "9-Outros")
        PreencheCombo(cmbCodIncTrib, "1-Regime Não-Cumulativo", "2-Regime Cumulativo", "3-Regimes Não-Cumulativo e Cumulativo")
        PreencheCombo(cmbIndAproCred, "1-Apropriação Direta", "2-Rateio Proporcional (Receita Bruta)")
        PreencheCombo(cmbCodTipoCont, "1-Alíquota Básica", "2-Alíquotas Específicas")
        ' An item with no dash keeps its whole text as the value, so this combo's only value is
        ' "1".
        PreencheCombo(cmbTipoArmazenagemECF, "1")
        ' These items are added as plain strings rather than through PreencheCombo, so this combo
        ' has no separate code value bound to it.
        cmbPermiteCalculoInventario.Items.AddRange(New Object() {"S-Sim", "N-Não"})
        Funcoes.CriaTabela_R1010(cmbR1010NatAcaoJudicial, False)
        Funcoes.CriaTabela_R1050_IND_NAT(cmbR1050_Ind_Nat_Ajuste_BC, False)
        Funcoes.CriaTabela_R1050_IND_APROP(cmbR1050_Ind_Aprop_Ajuste, False)
        Dim R4020 As New MideFen.R4020Funcoes
        R4020.CriaComboNatRend(Nothing, cmbNatRendPadraoR4080)
        ' The refresh runs only after every combo is filled, because it starts by calling
        ' LimpaTela.
        btnRefresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Binds "code-description" items; the value is the text before the first "-".
    ''' </summary>
    Private Sub PreencheCombo(ByVal combo As ComboBox, ByVal ParamArray Itens() As String)
        ' A new list is built for each call, so each combo gets only the items passed in that
        ' call.
        Dim Lista As New MideFen.ComboItem
        For Each Item As String In Itens
            ' En dashes are turned into hyphens before the split; without that, an item like
            ' "2–Simples Nacional (excesso ...)" would yield its whole text as the code instead of
            ' "2". Worked: "P-Cumulativo" gives "P", and "3-Pessoas Jurídicas da Lei nº
            ' 9.718/1998..." gives "3".
            Lista.add(Item, Split(Item.Replace("–", "-"), "-")(0))
        Next
        Lista.Bind(combo)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        LimpaTela(sender, e)
        ' Each refresh builds a fresh CaixaEntrada from the two configured connection strings; no
        ' instance is kept between calls.
        Dim Caixas As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        Caixas.PopulaGrid(DataGridView1)
    End Sub

    Private Sub CarregaGridIESubs()
        Dim Caixas As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        ' Identificacao must be set before PopulaGridIESubst runs, since the grid is filled for
        ' whatever inbox is on screen at that moment.
        Caixas.Identificacao = txtIdentificacao.Text.Trim
        Caixas.PopulaGridIESubst(DataGridView2)
    End Sub

    ''' <summary>
    ''' Brings the contracted options (ECF, NFVC, NF1, NFE, BAK, INTE, TSPED, GCD) of the inbox on
    ''' screen; saving an edit waits for this button to be disabled.
    ''' </summary>
    Private Sub btnAtualizarOpcoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtualizarOpcoes.Click
        Dim Caixas As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        ' If the contract lookup fails, the checkboxes and the INTE, GCD and TSPED fields keep
        ' their previous values and the button stays enabled.
        If Not Caixas.TrazOpcoesContrato(My.Settings.IDCentralizador, txtIdentificacao.Text.Trim) Then Exit Sub
        chkECF.Checked = Caixas.ECF
        chkNFVC.Checked = Caixas.NFVC
        chkNF1.Checked = Caixas.NF1
        chkNFE.Checked = Caixas.NFE
        chkBAK.Checked = Caixas.BAK
        ' INTE, GCD and TSPED have no checkbox; they are held in form fields so the save can read
        ' them later.
        INTE = Caixas.INTE
        GCD = Caixas.GCD
        TSPED = Caixas.TSPED
        txtCaixaEntradaBaseRelacionaProduto.Text = Caixas.CaixaEntradaBaseRelacionaProduto
        btnAtualizarOpcoes.Enabled = False
    End Sub

    Private Sub txtCNAE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCNAE.LostFocus
        ' The label is cleared first, so a blank or unmatched code leaves no stale description
        ' behind.
        lblCNAEDescricao.Text = ""
        If txtCNAE.Text.Trim.Length = 0 Then Exit Sub
        ' The CNAE table is loaded on the first lookup only and then reused for every later focus
        ' loss while the form is open.
        If DataSetCNAE Is Nothing Then
            DataSetCNAE = New DataSet
            Dim Caixas As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
            Caixas.PopularTabelaCNAE(DataSetCNAE)
        End If
        ' DataSetCNAE is already non-Nothing at this point, so a load that produced no "Tabela" is
        ' not retried later; the description just stays empty.
        If Not DataSetCNAE.Tables.Contains("Tabela") Then Exit Sub
        ' The scan has no early exit, so if several rows share a code, the last matching row sets
        ' the label.
        For Each Linha As DataRow In DataSetCNAE.Tables("Tabela").Rows
            If Linha("CNAE").ToString.Trim = txtCNAE.Text.Trim Then lblCNAEDescricao.Text = Linha("DESCRICAO").ToString.Trim
        Next
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which shows a message and returns
    ''' False; True is returned only when every check passes.
    ''' </summary>
    Private Function Consistencias(ByVal Acao As String) As Boolean
        Consistencias = False
        ' The cleaned value is written back to the textbox so the save sees digits only; for
        ' example, "12.345.678/0001-90" becomes "12345678000190", which is 14 characters long.
        txtIdentificacao.Text = Replace(Replace(Replace(txtIdentificacao.Text, ".", ""), "/", ""), "-", "")
        If Not Funcoes.ValidaCNPJ_CPF(Trim(txtIdentificacao.Text)) Then
            MsgBox("CNPJ/CPF Inválido!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Function
        End If
        ' An 11-digit CPF can pass the validation above, but it is rejected here because only a
        ' 14-digit CNPJ is accepted.
        If txtIdentificacao.Text.Trim.Length <> 14 Then
            MsgBox("Somente CNPJ Pode ser Cadastrado como Caixa de Entrada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Function
        End If
        If cmbUF.Text.Trim.Length = 0 Then
            MsgBox("UF Inválida", MsgBoxStyle.Information, "MENSAGEM")
            cmbUF.Focus()
            Exit Function
        End If
        ' The phone is normalized in place, so "(11) 3456-7890" becomes "1134567890", ten digits
        ' that pass both checks below.
        txtTelefone.Text = txtTelefone.Text.Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "").Trim
        ' IsNumeric is False for an empty string, so a missing phone is rejected here too.
        If Not IsNumeric(txtTelefone.Text.Trim) Then
            MsgBox("Telefone Não Informado ou Inválido!", MsgBoxStyle.Information, "MENSAGEM")
            txtTelefone.Focus()
            Exit Function
        End If
        If txtTelefone.Text.Trim.Length > 11 Then
            MsgBox("Telefone Deve Possuir até 11 digitos - (DDD + Número)", MsgBoxStyle.Information, "MENSAGEM")
            txtTelefone.Focus()
            Exit Function
        End If
        ' The IE is uppercased before the comparison, so "isento" is accepted as "ISENTO"; an
        ' empty IE skips both IE checks.
        txtIE.Text = Replace(Replace(Replace(txtIE.Text.Trim.ToUpper, ".", ""), "/", ""), "-", "")
        If txtIE.Text.Trim.Length <> 0 Then
            If txtIE.Text <> "ISENTO" And Not IsNumeric(txtIE.Text) Then
                MsgBox("INSCRIÇÃO ESTADUAL Deve Conter Apenas Numeros ou a literal 'ISENTO'", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            End If
            ' ValidaIE gets the UF text, so the UF check earlier must pass before this runs.
            If Not Funcoes.ValidaIE(txtIE.Text, cmbUF.Text) Then
                MsgBox("INSCRIÇÃO ESTADUAL Inválida", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            End If
        End If
        If txtNome.Text.Trim.Length = 0 Then
            MsgBox("Nome Inválido", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Function
        End If
        If cmbOptanteSimplesNacional.SelectedIndex = -1 Then
            MsgBox("Informação Sobre Ser ou Não Optante do Simples Nacional Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
            cmbOptanteSimplesNacional.Focus()
            Exit Function
        End If
        If cmbRegimeTributario.SelectedIndex = -1 Then
            MsgBox("Regime Tributário Inválido!", MsgBoxStyle.Exclamation, "MENSAGEM")
            cmbRegimeTributario.Focus()
            Exit Function
        End If
        If cmbIndAtiv.SelectedIndex = -1 Then
            MsgBox("Indicador de Atividade Inválido!", MsgBoxStyle.Exclamation, "MENSAGEM")
            cmbIndAtiv.Focus()
            Exit Function
        End If
        If txtEmail.Text.Trim.Length = 0 Then
            MsgBox("Nenhum Email Foi Informado!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Function
        ElseIf txtEmail.Text.Trim.ToLower.IndexOf("xmlinbox@mailhost.example") >= 0 Or (txtEmail.Text.Trim.ToLower.IndexOf(My.Settings.EmailRemetenteXML.Trim.ToLower) >= 0 And My.Settings.EmailRemetenteXML.Trim.Length <> 0) Then
            MsgBox("Emails Inválidos Para Receber Notificações, porque esta sendo informado Email Exclusivo para Envio de XML para xmlinbox@mailhost.example", MsgBoxStyle.Information, "MENSAGEM")
            Exit Function
        End If
        ' No message is shown here when this check fails; the function just returns False.
        If Not Funcoes.ValidaDominioEmail(txtEmail.Text) Then Exit Function
        If txtInscricaoMunicipal.Text.Trim.Length <> 0 And Not IsNumeric(txtInscricaoMunicipal.Text) Then
            MsgBox("Inscrição Municipal Deve Conter Apenas Caracteres Numericos", MsgBoxStyle.Exclamation, "MENSAGEM")
            txtInscricaoMunicipal.Focus()
            Exit Function
        End If
        ' The access code is optional, but when given it must be exactly four numeric characters.
        If txtCodigoAcesso.Text.Trim.Length <> 0 And (txtCodigoAcesso.Text.Trim.Length <> 4 Or Not IsNumeric(txtCodigoAcesso.Text)) Then
            MsgBox("Entre Com 4 (quatro) caracteres Numericos no Código de Acesso", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Function
        End If
        If txtEndereco.Text.Trim.Length = 0 Or txtBairro.Text.Trim.Length = 0 Or txtNro.Text.Trim.Length = 0 Then
            MsgBox("Endereço, Bairro ou Número Inválido", MsgBoxStyle.Information, "MENSAGEM")
            Exit Function
        End If
        If txtCodigoCidade.Text.Trim.Length = 0 Then
            MsgBox("Código da Cidade Inválida", MsgBoxStyle.Information, "MENSAGEM")
            txtCodigoCidade.Focus()
            Exit Function
        End If
        ' The CEP is not stripped of punctuation, so a value typed as "01234-567" (9 characters)
        ' fails this check.
        If txtCEP.Text.Trim.Length <> 8 Then
            MsgBox("CEP Inválida", MsgBoxStyle.Information, "MENSAGEM")
            txtCEP.Focus()
            Exit Function
        End If
        ' SUFRAMA may be left blank; otherwise it must be exactly 9 characters.
        If txtSuframa.Text.Trim.Length <> 0 And txtSuframa.Text.Trim.Length <> 9 Then
            MsgBox("Inscrição SUFRAMA Se Informado Deve Possuir 9 Caracteres", MsgBoxStyle.Information, "MENSAGEM")
            txtSuframa.Focus()
            Exit Function
        End If
        Consistencias = True
    End Function

    Private Sub btnMunicipio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMunicipio.Click
        If cmbUF.Text.Trim.Length = 0 Then
            MsgBox("Selecione Primeiro o Estado", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Dim frm99 As New MideFen.frmProdutoReferencial
        frm99.UF = cmbUF.Text
        frm99.Tabela = "TORROREXMunicipio"
        frm99.ConnectionStringDB = My.Settings.ConnectionStringDB
        ' sender is read late-bound, so when the CEP search passes btnBuscaCEP, the picker opens
        ' pre-filtered by the city the service returned.
        If sender.name = "btnBuscaCEP" Then
            frm99.DescricaoDefault = txtCidade.Text.Trim
            frm99.TelaOrigem = "CEP"
        End If
        frm99.ShowDialog()
        ' The code and city are overwritten only when something was picked; closing the picker
        ' without a choice leaves both fields as they were.
        If frm99.SelecionadoCodigo.Length() <> 0 Then
            txtCodigoCidade.Text = frm99.SelecionadoCodigo.Trim
            txtCidade.Text = frm99.SelecionadoDescricao.Trim
        End If
    End Sub

    Private Sub btnBuscaCEP_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscaCEP.Click
        If txtCEP.Text.Trim.Length = 0 Then
            MsgBox("CEP Não Informado!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Try
            Dim servicoCEP As New RalvaNia.SIGEP.AtendeClienteService
            servicoCEP.Url = "https://apps.correios.com.br/SigepMasterJPA/AtendeClienteService/AtendeCliente?wsdl"
            Dim EnderERP As RalvaNia.SIGEP.enderecoERP = servicoCEP.consultaCEP(txtCEP.Text.Trim)
            ' FindString matches by prefix and returns -1 when nothing matches, which leaves the
            ' UF combo with no selection.
            cmbUF.SelectedIndex = cmbUF.FindString(EnderERP.uf)
            txtCidade.Text = EnderERP.cidade
            txtBairro.Text = EnderERP.bairro
            txtComplemento.Text = EnderERP.complemento
            txtEndereco.Text = EnderERP.[end]
            ' The service response used here carries no city code, so the code is cleared and the
            ' municipality picker is opened to fill it in.
            txtCodigoCidade.Text = ""
            ' Passing btnBuscaCEP as the sender makes btnMunicipio_Click take its CEP branch.
            btnMunicipio_Click(btnBuscaCEP, e)
        Catch ex As Exception
            MsgBox("Não Foi Possível Localizar este CEP neste momento!", MsgBoxStyle.Exclamation, "MENSAGEM")
        End Try
    End Sub

    Private Sub btnAssocciaNFC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssocciaNFC.Click
        Dim frm As New frmCadNFC
        ' The trimmed identification and name are handed to the modal form before it opens.
        frm.Identificacao = txtIdentificacao.Text.Trim
        frm.RazaoSocial = txtNome.Text.Trim
        frm.ShowDialog()
    End Sub

    Private Sub btnExportarLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportarLog.Click
        ' Only the first control on the selected log tab is exported, so each tab is expected to
        ' hold its grid as that first control.
        Funcoes.ExportToExcel(TcLog.SelectedTab.Controls(0), "", False, False)
    End Sub

End Class

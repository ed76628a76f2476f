' When a cell of DataGridView1 is entered, this handler loads that row's client record through
' MideFen.CaixaEntrada and copies it onto the maintenance form. It first clears the screen and
' reads the record by the identification in the row's first column. Next it refills the
' cmbCodAjuste combo boxes through DadosSPED.CriaTabela8Digitos_Novo, choosing "C197" or "E111"
' for each box according to the client's UF, and only then selects each stored adjustment code. It
' fills the remaining fields, reads the judicial process data through MideFen.R1010, reloads the
' substitute-IE grid, locks the identification and sets which tabs and buttons are usable.
' CarregandoDadosCaixaEntrada stays True for the whole load and is reset in Finally, and any
' exception shows its message and clears the screen again.
Imports MideFen
Imports System.Xml
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports HtmlAgilityPack
Imports System.Security.AccessControl
Partial Public Class frm02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CellEnter fires on every cell the user enters, so moving between cells of the same row
    ''' reloads and redraws the whole record each time. Entering the header row gives a RowIndex of
    ''' -1, and that case returns before anything is touched.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        Try
            If e.RowIndex < 0 Then Exit Sub
            ' The flag is raised before any field changes and lowered in Finally on every way out
            ' of the Try: normal end, the early Exit Sub after a failed select, and an exception.
            CarregandoDadosCaixaEntrada = True
            'CLimpa tela
            LimpaTela(sender, e)
            'Carrega da caixa de entrada
            Dim CaixaEntrada As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
            ' The first column holds the identification. An empty cell makes ToString throw, and
            ' the Catch reports the error and clears the screen.
            CaixaEntrada.Identificacao = DataGridView1.Rows.Item(e.RowIndex).Cells(0).Value.ToString.Trim
            ' When no record is found the handler stops here and leaves the screen as LimpaTela
            ' cleared it. The Finally block still lowers the loading flag.
            If Not CaixaEntrada.SelectRegistro() Then
                Exit Sub
            End If
            'Carrega tabelas - Regera tabelas Auxiliares no cmbCodAjuste
            Dim DadosSPED As New MideFen.DadosSPED(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB, "", "")
            ' Only cmbCodAjuste_11 is chosen by UF at this point: "RJ" loads the "C197" list and
            ' every other UF, including a blank one, loads "E111".
            If CaixaEntrada.UF = "RJ" Then
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_11, CaixaEntrada.UF, "C197")
            Else
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_11, CaixaEntrada.UF, "E111")
            End If
            ' Boxes 12, 13, 18 and 23 start from the "E111" list, and labels 13 and 23 start with
            ' the "(Relatório)" text. For "SP" and "RJ", boxes 13 and 23 and their labels are
            ' rebuilt or overwritten in the branches below. For other UFs these defaults stay.
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_12, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_13, CaixaEntrada.UF, "E111")
            Me.Label79.Text = "13 – Crédito de Simples Nacional - (Relatório)"
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_18, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_23, CaixaEntrada.UF, "E111")
            Me.Label86.Text = "23 – Crédito extemporâneo (NF de devolução XML x Cadastro) - (Relatório)"
            ' For "SP", boxes 15, 16, 17, 20 and 25 to 28 use "C197", and boxes 13, 19 and 23 use
            ' "E111". Labels 25 and 26 get the SP wording.
            If CaixaEntrada.UF = "SP" Then
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_13, CaixaEntrada.UF, "E111")
                Me.Label79.Text = "13 – Crédito de Simples Nacional - Registro E111/E113 para UF de São Paulo"
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_15, CaixaEntrada.UF, "C197")
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_16, CaixaEntrada.UF, "C197")
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_17, CaixaEntrada.UF, "C197")
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_19, CaixaEntrada.UF, "E111")
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_20, CaixaEntrada.UF, "C197")
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_25, CaixaEntrada.UF, "C197")
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_26, CaixaEntrada.UF, "C197")
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_27, CaixaEntrada.UF, "C197")
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_28, CaixaEntrada.UF, "C197")
                Me.Label88.Text = "25 - Antecipação Op. Própria Débito - (Apuração) - Válido até 06/2020"
                Me.Label89.Text = "26 - Valor Recolhido Op. Própria Crédito - Válido até 06/2020"
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_23, CaixaEntrada.UF, "E111")
                Me.Label86.Text = "23 – Crédito extemporâneo (NF de devolução XML x Cadastro) - Registro E111/E113 para UF de São Paulo"
            Else
                ' Outside SP, only "RJ" rebuilds boxes 13 and 23 from "C197" and relabels them.
                ' Every other UF keeps the "E111" lists and "(Relatório)" labels set above.
                If CaixaEntrada.UF = "RJ" Then
                    DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_13, CaixaEntrada.UF, "C197")
                    Me.Label79.Text = "13 – Crédito de Simples Nacional - Registro C195/C197 para UF do Rio de Janeiro"
                    DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_23, CaixaEntrada.UF, "C197")
                    Me.Label86.Text = "23 – Crédito extemporâneo (NF de devolução XML x Cadastro) - Registro C195/C197 para UF do Rio de Janeiro"
                End If
                ' Example for UF "MG": box 15 uses "C197", boxes 16, 17, 19, 20, 25, 26 and 28 use
                ' "E111", and box 27 uses "C197". For "RJ", boxes 15 and 20 use "E111" while 19
                ' and 27 use "C197".
                If CaixaEntrada.UF = "MG" Then
                    DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_15, CaixaEntrada.UF, "C197")
                Else
                    DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_15, CaixaEntrada.UF, "E111")
                End If
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_16, CaixaEntrada.UF, "E111")
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_17, CaixaEntrada.UF, "E111")
                If CaixaEntrada.UF = "RJ" Then
                    DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_19, CaixaEntrada.UF, "C197")
                Else
                    DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_19, CaixaEntrada.UF, "E111")
                End If
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_20, CaixaEntrada.UF, "E111")
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_25, CaixaEntrada.UF, "E111")
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_26, CaixaEntrada.UF, "E111")
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_27, CaixaEntrada.UF, "C197")
                DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_28, CaixaEntrada.UF, "E111")
                Me.Label88.Text = "25 – Pagamento antecipado (Débito)"
                Me.Label89.Text = "26 – Pagamento antecipado (Crédito)"
            End If
            ' Boxes 21 to 54 get the same list for every UF, so their choice of "C197" or "E111"
            ' is fixed per box.
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_21, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_22, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_24, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_29, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_30, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_31, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_32, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_33, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_34, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_35, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_36, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_37, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_38, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_39, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_40, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_41, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_42, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_43, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_44, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_45, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_46, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_47, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_48, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_49, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_50, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_51, CaixaEntrada.UF, "E111")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_52, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_53, CaixaEntrada.UF, "C197")
            DadosSPED.CriaTabela8Digitos_Novo(Me.cmbCodAjuste_54, CaixaEntrada.UF, "C197")


            'Popula os campos
            txtIdentificacao.Text = CaixaEntrada.Identificacao
            ' These checkboxes and the INTE, GCD, TSPED and SPK values are reset before
            ' btnAtualizarOpcoes_Click runs, so that call starts from the same state for every
            ' client loaded.
            chkECF.Checked = False
            chkNFVC.Checked = False
            chkNF1.Checked = False
            chkNFE.Checked = False
            chkBAK.Checked = False
            INTE = False
            GCD = False
            TSPED = False
            SPK = False
            ' TORROREXWeb is set before btnAtualizarOpcoes_Click, so that handler sees this
            ' client's value and not the previous client's.
            chkRFDWeb.Checked = CaixaEntrada.TORROREXWeb
            btnAtualizarOpcoes_Click(sender, e)
            txtCodigoAcesso.Text = CaixaEntrada.CodigoAcesso
            txtNome.Text = CaixaEntrada.Nome
            txtEndereco.Text = CaixaEntrada.Endereco
            txtBairro.Text = CaixaEntrada.Bairro
            txtNro.Text = CaixaEntrada.Nro
            txtComplemento.Text = CaixaEntrada.Complemento
            txtIE.Text = CaixaEntrada.IE
            txtCNAE.Text = CaixaEntrada.CNAE
            ' txtCNAE_LostFocus is called directly after the CNAE text is set, so it acts on this
            ' client's CNAE rather than on the cleared value.
            txtCNAE_LostFocus(sender, e)
            txtDataAberturaCNPJ.Text = CaixaEntrada.DataAberturaCNPJ
            txtDataBaixaCNPJ.Text = CaixaEntrada.DataBaixaCNPJ
            txtDt_Vencimento.Text = CaixaEntrada.Dt_vencimento
            txtCod_Receita.Text = CaixaEntrada.Cod_Receita
            txtCOD_CTA.Text = CaixaEntrada.COD_CTA
            ' The stored codes are selected only after the lists were rebuilt for this UF above,
            ' so each code is looked up in the list for the client's UF. Val turns the stored text
            ' into a number: an empty value gives 0, and text such as "12AB" gives 12.
            cmbCodAjuste_11.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_11)
            cmbCodAjuste_12.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_12)
            cmbCodAjuste_13.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_13)

            cmbCodAjuste_15.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_15)
            cmbCodAjuste_16.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_16)
            cmbCodAjuste_17.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_17)
            cmbCodAjuste_18.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_18)
            cmbCodAjuste_19.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_19)
            cmbCodAjuste_20.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_20)
            cmbCodAjuste_21.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_21)
            cmbCodAjuste_22.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_22)
            cmbCodAjuste_23.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_23)
            cmbCodAjuste_24.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_24)
            cmbCodAjuste_25.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_25)
            cmbCodAjuste_26.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_26)
            cmbCodAjuste_27.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_27)
            cmbCodAjuste_28.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_28)
            cmbCodAjuste_29.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_29)
            cmbCodAjuste_30.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_30)
            cmbCodAjuste_31.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_31)
            cmbCodAjuste_32.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_32)
            cmbCodAjuste_33.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_33)
            cmbCodAjuste_34.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_34)
            cmbCodAjuste_35.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_35)
            cmbCodAjuste_36.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_36)
            cmbCodAjuste_37.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_37)
            cmbCodAjuste_38.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_38)
            cmbCodAjuste_39.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_39)
            cmbCodAjuste_40.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_40)
            cmbCodAjuste_41.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_41)
            cmbCodAjuste_42.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_42)
            cmbCodAjuste_43.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_43)
            cmbCodAjuste_44.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_44)
            cmbCodAjuste_45.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_45)
            cmbCodAjuste_46.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_46)
            cmbCodAjuste_47.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_47)
            cmbCodAjuste_48.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_48)
            cmbCodAjuste_49.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_49)
            cmbCodAjuste_50.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_50)
            txtCpfResponsavel.Text = CaixaEntrada.CpfResponsavel
            txtNomeResponsavel.Text = CaixaEntrada.NomeResponsavel
            txtEMailResponsavel.Text = CaixaEntrada.EMailResponsavel
            txtCodigoUsuario.Text = CaixaEntrada.CodigoUsuario
            txtCodigoContribuinte.Text = CaixaEntrada.CodigoContribuinte
            txtVL_PADRAO_DIVERGENCIA.Text = CaixaEntrada.VL_PADRAO_DIVERGENCIA
            ' The IIf pattern checks the checkbox only when the stored value equals "S". Any other
            ' value, including blank, leaves it unchecked.
            ChkIncluirSTLivroFiscal.Checked = IIf(CaixaEntrada.IncluirSTLivroFiscal = "S", True, False)
            chkLimparCOD_CTA.Checked = IIf(CaixaEntrada.LimparCod_CTA = "S", True, False)
            chkConsiderarComoMatrizFederal.Checked = IIf(CaixaEntrada.ConsiderarComoMatrizFederal = "S", True, False)
            chkGerarCadastroTipoItemDefault.Checked = IIf(CaixaEntrada.GerarCadastroTipoItemDefault = "S", True, False)
            chkSATComVisaoXML.Checked = IIf(CaixaEntrada.SATComVisaoXML = "S", True, False)
            chkDesconsideraRateio.Checked = IIf(CaixaEntrada.DesconsideraRateio = "S", True, False)
            chkConsideraBaseComoReceita.Checked = IIf(CaixaEntrada.ConsideraBaseComoReceita = "S", True, False)
            chkGerarEstornoDevulucaoVendas.Checked = IIf(CaixaEntrada.GerarEstornoDevulucaoVendas = "S", True, False)
            chkBasePisCofinsXML.Checked = IIf(CaixaEntrada.BasePisCofinsXML = "S", True, False)
            chkIgnoraRegraImportacao.Checked = IIf(CaixaEntrada.IgnoraRegraImportacao = "S", True, False)
            txtCodigoCidade.Text = CaixaEntrada.CodigoCidade
            txtCidade.Text = CaixaEntrada.Cidade
            cmbUF.SelectedValue = CaixaEntrada.UF
            ' The CEP keeps only what remains after the hyphens, dots and slashes are removed, so
            ' "12.345-678" is shown as "12345678".
            txtCEP.Text = CaixaEntrada.CEP.Trim.Replace("-", "").Replace(".", "").Replace("/", "")
            txtTelefone.Text = CaixaEntrada.Telefone
            txtContato.Text = CaixaEntrada.Contato
            ' The stored value is matched against the first character of each item, and the first
            ' match wins. A blank stored value selects index 1. A non-blank value that matches no
            ' item leaves the combo with no selection. Substring(0, 1) throws on an empty item,
            ' and the Catch block then handles it.
            cmbPermiteCalculoInventario.SelectedIndex = -1
            If CaixaEntrada.PermiteCalculoInventario.Trim.Length <> 0 Then
                For i = 0 To cmbPermiteCalculoInventario.Items.Count - 1
                    If cmbPermiteCalculoInventario.Items.Item(i).ToString.Substring(0, 1) = CaixaEntrada.PermiteCalculoInventario Then
                        cmbPermiteCalculoInventario.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                ' Index 1 assumes the combo holds at least two items when the stored value is
                ' blank.
                cmbPermiteCalculoInventario.SelectedIndex = 1
            End If
            'Regra de Conversão
            cmbNomeRegraConversaoICMS.SelectedIndex = -1
            For i = 0 To cmbNomeRegraConversaoICMS.Items.Count - 1
                If cmbNomeRegraConversaoICMS.Items.Item(i).ToString = CaixaEntrada.NomeRegraConversaoICMS Then
                    cmbNomeRegraConversaoICMS.SelectedIndex = i
                    Exit For
                End If
            Next
            'Regra de Conversão
            cmbNomeRegraConversaoIPI.SelectedIndex = -1
            For i = 0 To cmbNomeRegraConversaoIPI.Items.Count - 1
                If cmbNomeRegraConversaoIPI.Items.Item(i).ToString = CaixaEntrada.NomeRegraConversaoIPI Then
                    cmbNomeRegraConversaoIPI.SelectedIndex = i
                    Exit For
                End If
            Next
            'Regra de Conversão
            cmbNomeRegraConversaoPISCOFINS.SelectedIndex = -1
            For i = 0 To cmbNomeRegraConversaoPISCOFINS.Items.Count - 1
                If cmbNomeRegraConversaoPISCOFINS.Items.Item(i).ToString = CaixaEntrada.NomeRegraConversaoPISCOFINS Then
                    cmbNomeRegraConversaoPISCOFINS.SelectedIndex = i
                    Exit For
                End If
            Next
            'Regra de Conversão
            cmbRegraConversaoCadProdutos.SelectedValue = CaixaEntrada.RegraConversaoCadProdutos
            'Regra de Conversão
            cmbRegraConversaoCadProdutosSaida.SelectedValue = CaixaEntrada.RegraConversaoCadProdutosSaida
            chkAssumirZerosPLU.Checked = IIf(CaixaEntrada.AssumirZerosPLU = "S", True, False)
            chkFlagCod9999.Checked = CaixaEntrada.FlagCod9999
            chkObrigatorioProdutoValidacao.Checked = CaixaEntrada.ObrigatorioProdutoValidacao
            chkImportarAutomaticoNoErroValidacao.Checked = CaixaEntrada.ImportarAutomaticoNoErroValidacao
            chkManifestacao.Checked = CaixaEntrada.Manifestacao
            ' Once Manifestacao is stored as checked, the checkbox is disabled so it cannot be
            ' unchecked from this screen. An unchecked value leaves it enabled.
            If chkManifestacao.Checked Then chkManifestacao.Enabled = False Else chkManifestacao.Enabled = True
            chkRegimeBenefEspICMS.Checked = CaixaEntrada.RegimeBenefEspICMS
            chkObrigatorioDigitarDataApuracao.Checked = CaixaEntrada.ObrigatorioDigitarDataApuracao
            ckbRelacionarProdutosNaoCadastrados.Checked = CaixaEntrada.RelacionarProdutosNaoCadastrados
            ckbImportarNotasBarradasProxDiaUtil.Checked = CaixaEntrada.ImportarNotasBarradasProxDiaUtil
            chkIntervencaoCSTProduto.Checked = CaixaEntrada.IntervencaoCSTProduto
            ChkRegraCestaBasicaRJ.Checked = CaixaEntrada.RegraCestaBasicaRJ
            chkGeraCreditoCombustivel.Checked = CaixaEntrada.GeraCreditoCombustivel
            chkCentralizaValores.Checked = CaixaEntrada.CentralizaValores
            chkApuracaoCentralizada.Checked = CaixaEntrada.ApuracaoCentralizada
            chkProdInsConsICMS.Checked = IIf(CaixaEntrada.ProdutoInsumoConsumoCreditoICMS = "S", True, False)
            ' Mid takes the item's first character and returns an empty string for an empty item,
            ' so this loop does not throw the way Substring can above. No match leaves the
            ' selection at -1.
            cmbValidacaoManifestacao.SelectedIndex = -1
            For i = 0 To cmbValidacaoManifestacao.Items.Count - 1
                If Mid(cmbValidacaoManifestacao.Items.Item(i).ToString, 1, 1) = CaixaEntrada.VinculaManifestacaoValidacao Then
                    cmbValidacaoManifestacao.SelectedIndex = i
                    Exit For
                End If
            Next
            chkObrigatorioValidarDuplicata.Checked = CaixaEntrada.ObrigatorioValidarDuplicata
            chkBloqueiaSemGNRE.Checked = CaixaEntrada.BloqueiaSemGNRE
            chkBloqueiaSemReferenciada.Checked = CaixaEntrada.BloqueiaSemReferenciada
            chkBloqueiaProdutorRural.Checked = CaixaEntrada.BloqueiaProdutorRural
            txtAliqPISDefault.Text = CaixaEntrada.AliqPISDefault
            txtAliqCOFINSDefault.Text = CaixaEntrada.AliqCOFINSDefault
            txtUsuarioSefaz.Text = CaixaEntrada.UsuarioSefaz
            txtSenhaSefaz.Text = CaixaEntrada.SenhaSefaz
            cmbCategoriaUsuarioSefaz.SelectedValue = CaixaEntrada.CategoriaUsuarioSefaz
            txtObs.Text = CaixaEntrada.Obs
            txtEmail.Text = CaixaEntrada.Email
            ' EmailAnterior is taken after the text box is filled and trimmed, so it holds the
            ' e-mail as loaded for this record rather than anything the user types later.
            EmailAnterior = txtEmail.Text.Trim
            chkBlocoP.Checked = CaixaEntrada.BlocoP
            txtCOD_ATIV_ECON.Text = CaixaEntrada.COD_ATIV_ECON
            txtCodigoGenericoNFServico.Text = CaixaEntrada.CodigoGenericoNFServico
            txtCodigoGenericoNFServicoContratado.Text = CaixaEntrada.CodigoGenericoNFServicoContratado
            txtCodigoGenericoCTEOS.Text = CaixaEntrada.CodigoGenericoCTEOS
            chkIgnorarSPEDSefaz.Checked = CaixaEntrada.IgnorarSPEDSefaz
            chkIgnoraLmc.Checked = CaixaEntrada.IgnoraLMC
            chkLiminarEnergia.Checked = CaixaEntrada.LiminarEnergia
            chkIntervencaoFatorConversaoXML.Checked = CaixaEntrada.IntervencaoFatorConversaoXML
            chkIntervencaoCFOPTipoItem.Checked = CaixaEntrada.IntervencaoCFOPTipoItem
            chkIntervencaoValorContabilDiferente.Checked = CaixaEntrada.IntervencaoValorContabilDiferente
            ckbIntervencaoAtividadeEmBranco.Checked = CaixaEntrada.IntervencaoAtividadeEmBranco
            ckbIntervencaoIEParticipanteDivergeIEXML.Checked = CaixaEntrada.IntervencaoIEParticipanteDivergeIEXML
            chkAssumir70_PisCofins_ProdutorRural.Checked = CaixaEntrada.Assumir70_PisCofins_ProdutorRural
            chkAssumirCNPJPLU.Checked = CaixaEntrada.AssumirCNPJPLU
            chkNaoAplicarMateriaPrima0002.Checked = CaixaEntrada.NaoAplicarMateriaPrima0002
            chkRelacionarProdutoPeloEAN.Checked = CaixaEntrada.RelacionarProdutoPeloEAN
            ' "N", "P" and "A" each check one of the three Bloco G radio buttons. Any other value
            ' leaves them as this handler found them.
            If CaixaEntrada.CriterioPeriodoCalculoBlocoG = "N" Then
                rdbBlocoGNaoCalcula.Checked = True
            ElseIf CaixaEntrada.CriterioPeriodoCalculoBlocoG = "P" Then
                rdbBlocoGPeriodoAtual.Checked = True
            ElseIf CaixaEntrada.CriterioPeriodoCalculoBlocoG = "A" Then
                rdbBlocoGPeriodoAnterior.Checked = True
            End If
            ' The CIAP validity boxes are blanked first and filled only when Bloco G is
            ' calculated. A non-empty value is converted with CDate and shown as day/month/year
            ' with a four-digit year. A value CDate cannot read throws, and the Catch block
            ' handles it.
            txtVigenciaCIAPDe.Text = ""
            txtVigenciaCIAPAte.Text = ""
            If Not rdbBlocoGNaoCalcula.Checked Then
                If CaixaEntrada.VigenciaCIAPDe.ToString.Length > 0 Then
                    txtVigenciaCIAPDe.Text = Format(CDate(CaixaEntrada.VigenciaCIAPDe), "dd/MM/yyyy")
                End If
                If CaixaEntrada.VigenciaCIAPAte.ToString.Length > 0 Then
                    txtVigenciaCIAPAte.Text = Format(CDate(CaixaEntrada.VigenciaCIAPAte), "dd/MM/yyyy")
                End If
            End If
            ' The stored flag is compared with the first character of each item. This loop does
            ' not reset SelectedIndex first, so a value that matches no item leaves whatever
            ' selection the combo already had.
            For i = 0 To cmbCacularAjusteInventario.Items.Count - 1
                If Mid(cmbCacularAjusteInventario.Items.Item(i).ToString, 1, 1) = CaixaEntrada.FlagAjustePerdaMesPosterior Then
                    cmbCacularAjusteInventario.SelectedIndex = i
                    Exit For
                End If
            Next
            chkAtivo.Checked = CaixaEntrada.Ativo
            chkNotificacao.Checked = CaixaEntrada.Notificacao
            cmbTipoArmazenagemECF.SelectedValue = CaixaEntrada.TipoArmazenagemECF
            txtCodigoServicoISS.Text = CaixaEntrada.CodigoServicoISS
            txtInscricaoMunicipal.Text = CaixaEntrada.InscricaoMunicipal
            txtSerieRPS.Text = CaixaEntrada.SerieRPS
            txtGrupoEconomico.Text = CaixaEntrada.GrupoEconomico
            txtCaixaEntradaBaseRelacionaProdutoOld.Text = CaixaEntrada.CaixaEntradaBaseRelacionaProdutoOld
            txtCertificadoSubject.Text = CaixaEntrada.CertificadoSubject
            txtCertificadoSerial.Text = CaixaEntrada.CertificadoSerial
            txtSuframa.Text = CaixaEntrada.Suframa
            cmbPerfil.SelectedValue = CaixaEntrada.Perfil
            cmbIndAtiv.SelectedValue = CaixaEntrada.IndAtiv
            cmbCLAS_ESTAB_IND.SelectedValue = CaixaEntrada.CLAS_ESTAB_IND
            cmbIndAtivSPEDFederal.SelectedValue = CaixaEntrada.IndAtivSPEDFederal
            ' Each item is formatted with one decimal place under the current culture before the
            ' comparison, so an item "8" becomes "8,0" or "8.0" depending on the decimal
            ' separator. The stored presumption value must use the same format to be selected.
            For i = 0 To cmbPresuncaoIRPJComercio.Items.Count - 1
                If FormatNumber(cmbPresuncaoIRPJComercio.Items.Item(i).ToString, 1) = CaixaEntrada.PresuncaoIRPJComercio Then
                    cmbPresuncaoIRPJComercio.SelectedIndex = i
                    Exit For
                End If
            Next
            For i = 0 To cmbPresuncaoIRPJServico.Items.Count - 1
                If FormatNumber(cmbPresuncaoIRPJServico.Items.Item(i).ToString, 1) = CaixaEntrada.PresuncaoIRPJServico Then
                    cmbPresuncaoIRPJServico.SelectedIndex = i
                    Exit For
                End If
            Next
            For i = 0 To cmbPresuncaoCSLL.Items.Count - 1
                If FormatNumber(cmbPresuncaoCSLL.Items.Item(i).ToString, 1) = CaixaEntrada.PresuncaoCSLL Then
                    cmbPresuncaoCSLL.SelectedIndex = i
                    Exit For
                End If
            Next
            ' Only "3", "4", "5" and "6" map to the items "III" to "VI". Any other value leaves
            ' cmbAnexo unchanged.
            If CaixaEntrada.IndAtivAnexo = "3" Then
                cmbAnexo.SelectedItem = "III"
            ElseIf CaixaEntrada.IndAtivAnexo = "4" Then
                cmbAnexo.SelectedItem = "IV"
            ElseIf CaixaEntrada.IndAtivAnexo = "5" Then
                cmbAnexo.SelectedItem = "V"
            ElseIf CaixaEntrada.IndAtivAnexo = "6" Then
                cmbAnexo.SelectedItem = "VI"
            End If
            ckbSeparaDAS.Checked = IIf(CaixaEntrada.SeparaDAS = "S", True, False)
            ckbFatorR.Checked = IIf(CaixaEntrada.FatorR = "S", True, False)
            ' The Simples Nacional CNPJ box is filled from the record's identification, not from a
            ' field of its own.
            txtCNPJSimplesNacional.Text = CaixaEntrada.Identificacao
            txtCPFResponsavelSimplesNacional.Text = CaixaEntrada.CPFResponsavelSimplesNacional
            txtCodigoAcessoSimplesNacional.Text = CaixaEntrada.CodigoAcessoSimplesNacional
            cmbDefaulUsoNFEntrada.SelectedValue = CaixaEntrada.DefaulUsoNFEntrada
            cmbRegimeTributario.SelectedValue = CaixaEntrada.RegimeTributario
            cmbOptanteSimplesNacional.SelectedValue = CaixaEntrada.OptanteSimplesNacional
            cmbCodIncTrib.SelectedValue = CaixaEntrada.CodIncTrib
            cmbIndAproCred.SelectedValue = CaixaEntrada.IndAproCred
            cmbCodTipoCont.SelectedValue = CaixaEntrada.CodTipoCont
            txtCodRecM205_08.Text = CaixaEntrada.CodRecM205_08
            txtCodRecM205_12.Text = CaixaEntrada.CodRecM205_12
            txtCodRecM605_08.Text = CaixaEntrada.CodRecM605_08
            txtCodRecM605_12.Text = CaixaEntrada.CodRecM605_12
            chkConsiderarIPInoPISCOFINS.Checked = CaixaEntrada.ConsiderarIPInoPISCOFINS
            chkIntervensaoEmissaoPropriaICMS.Checked = CaixaEntrada.IntervensaoEmissaoPropriaICMS
            chkIntervensaoEmissaoPropriaPISCOFINS.Checked = CaixaEntrada.IntervensaoEmissaoPropriaPISCOFINS
            chkProdInsConsICMS.Checked = IIf(CaixaEntrada.ProdutoInsumoConsumoCreditoICMS = "S", True, False)
            txtCNPJInterventor.Text = CaixaEntrada.CNPJInterventor
            txtNomeInterventor.Text = CaixaEntrada.NomeInterventor
            txtIEInterventor.Text = CaixaEntrada.IEInterventor
            txtIMInterventor.Text = CaixaEntrada.IMInterventor
            txtEnderecoInterventor.Text = CaixaEntrada.EnderecoInterventor
            txtUFInterventor.Text = CaixaEntrada.UFInterventor
            txtChaveConsultaSATSefaz.Text = CaixaEntrada.ChaveConsultaSATSefaz
            txtCFOPIsentasTrib.Text = CaixaEntrada.CFOPIsentasTrib
            ' A blank CFOP for exempt operations defaults to "5.102" on screen.
            If txtCFOPIsentasTrib.Text.Trim.Length = 0 Then txtCFOPIsentasTrib.Text = "5.102"
            txtCFOPSubs.Text = CaixaEntrada.CFOPSubs
            ' A blank CFOPSubs defaults by activity: "5.403" when cmbIndAtiv's selected value is
            ' "0", and "5.405" otherwise. This relies on cmbIndAtiv being set above, so that
            ' assignment must stay before this block.
            If txtCFOPSubs.Text.Trim.Length = 0 Then
                If Not cmbIndAtiv.SelectedValue = "0" Then
                    txtCFOPSubs.Text = "5.405"
                Else
                    txtCFOPSubs.Text = "5.403"
                End If
            End If
            ' Val turns each day count into a number before it is shown, so a blank stored value
            ' appears as "0".
            txtLimiteDiasManifestValidEstadual.Text = Val(CaixaEntrada.LimiteDiasManifestValidEstadual)
            txtLimiteDiasManifestValidInterEstadual.Text = Val(CaixaEntrada.LimiteDiasManifestValidInterEstadual)
            txtDiasManifestNRealizadaEstadual.Text = Val(CaixaEntrada.DiasManifestNRealizadaEstadual)
            txtDiasManifestNRealizadaInterEstadual.Text = Val(CaixaEntrada.DiasManifestNRealizadaInterEstadual)
            chkRegimeEspecialICMS.Checked = CaixaEntrada.RegimeEspecialICMS
            chkRegimeEspecialICMSDePara.Checked = CaixaEntrada.RegimeEspecialICMSDePara
            txtCContabilInventario.Text = CaixaEntrada.CContabilInventario
            ' For the one identification tested here, the second special regime is always shown
            ' unchecked and editable with an empty date, whatever is stored. For every other
            ' record the stored values are used.
            If Not CaixaEntrada.Identificacao = "07705530000427" Then
                chkRegimeEspecialICMS2.Checked = CaixaEntrada.RegimeEspecialICMS2
                ' A checked regime locks its checkbox. The date box stays editable only while the
                ' stored date is blank, so a regime without a date can still get one, and a dated
                ' regime is locked entirely.
                If chkRegimeEspecialICMS2.Checked Then
                    txtDataRegimeEspecialICMS2.Text = CaixaEntrada.DataRegimeEspecialICMS2
                    chkRegimeEspecialICMS2.Enabled = False
                    If CaixaEntrada.DataRegimeEspecialICMS2.Trim = "" Then
                        txtDataRegimeEspecialICMS2.Enabled = True
                    Else
                        txtDataRegimeEspecialICMS2.Enabled = False
                    End If
                Else
                    chkRegimeEspecialICMS2.Enabled = True
                    txtDataRegimeEspecialICMS2.Enabled = True
                End If
            Else
                chkRegimeEspecialICMS2.Enabled = True
                chkRegimeEspecialICMS2.Checked = False
                txtDataRegimeEspecialICMS2.Enabled = True
                txtDataRegimeEspecialICMS2.Text = ""
            End If
            chkCreditoOutorgado.Checked = CaixaEntrada.CreditoOutorgado
            txtVigenciaInicialCreditoOutorgado.Text = CaixaEntrada.VigenciaInicialCreditoOutorgado
            txtVigenciaFinalCreditoOutorgado.Text = CaixaEntrada.VigenciaFinalCreditoOutorgado
            chkLimiteCredito.Checked = CaixaEntrada.LimiteCredito
            txtVigenciaInicialLimiteCredito.Text = CaixaEntrada.VigenciaInicialLimiteCredito
            txtVigenciaFinalLimiteCredito.Text = CaixaEntrada.VigenciaFinalLimiteCredito
            chkIncluirIPISTLivroFiscalRJ.Checked = CaixaEntrada.IncluirIPISTLivroFiscalRJ
            chkAjusteUnidC220.Checked = CaixaEntrada.AjusteUnidC220
            chkRevalidarNotasJaImportadasTSPED.Checked = CaixaEntrada.RevalidarNotasJaImportadasTSPED
            chkIgnorarZerosEsquerdaCodigoProduto.Checked = CaixaEntrada.IgnorarZerosEsquerdaCodigoProduto
            ChkDetalharR1011.Checked = CaixaEntrada.DetalharR1011
            cmbCodAjuste_51.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_51)
            cmbCodAjuste_52.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_52)
            cmbCodAjuste_53.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_53)
            cmbCodAjuste_54.SelectedValue = Val(CaixaEntrada.COD_AJ_APUR_54)
            'Buscar Codigo NUM_PROC Processo Judicial - Localizar listagem 
            Dim objRegistroR1010 As New MideFen.R1010(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB, CaixaEntrada.Identificacao)
            ' The R1010 object is created for this identification, and SelectProcessoJudicial is
            ' called with the object's own NUM_PROC. The text boxes below are filled from the
            ' object's properties after that call.
            objRegistroR1010.SelectProcessoJudicial(objRegistroR1010.NUM_PROC)
            txtNUM_PROC.Text = objRegistroR1010.NUM_PROC
            'Atualiza campos 
            txtID_SEC_JUD.Text = objRegistroR1010.ID_SEC_JUD
            txtID_VARA.Text = objRegistroR1010.ID_VARA
            ' FindString selects the first item that starts with the given text, ignoring case.
            ' When no item matches it returns -1, and the combo is left with no selection.
            cmbR1010NatAcaoJudicial.SelectedIndex = cmbR1010NatAcaoJudicial.FindString(objRegistroR1010.IND_NAT_ACAO)
            txtDESC_DEC_JUD.Text = objRegistroR1010.DESC_DEC_JUD
            txtR1010VigenciaInicial.Text = objRegistroR1010.VigenciaInicio
            txtR1010VigenciaFinal.Text = objRegistroR1010.VigenciaFinal

            ' Both R1050 combos use the same prefix match by FindString, so a stored code only has
            ' to match the beginning of an item's text.
            cmbR1050_Ind_Nat_Ajuste_BC.SelectedIndex = cmbR1050_Ind_Nat_Ajuste_BC.FindString(CaixaEntrada.R1050_IND_AJ_BC)
            cmbR1050_Ind_Aprop_Ajuste.SelectedIndex = cmbR1050_Ind_Aprop_Ajuste.FindString(CaixaEntrada.R1050_IND_APROP)
            txtR1050_Num_Recibo.Text = CaixaEntrada.R1050_NUM_REC
            txtR1050_Info_Complementar.Text = CaixaEntrada.R1050_INFO_COMPL

            txtCIAPCentroCusto.Text = CaixaEntrada.CIAPCentroCusto
            txtCIAPDescricaoCusto.Text = CaixaEntrada.CIAPDescricaoCusto

            txtLaudoGas55_CodigoProduto.Text = CaixaEntrada.LaudoGas55_CodigoProduto
            txtLaudoGas55_ReducaoICMS.Text = CaixaEntrada.LaudoGas55_ReducaoICMS
            txtLaudoGas66_CodigoProduto.Text = CaixaEntrada.LaudoGas66_CodigoProduto
            txtLaudoGas66_ReducaoICMS.Text = CaixaEntrada.LaudoGas66_ReducaoICMS

            cmbDeduzirICMSdePisConfinsNFESaidas.SelectedValue = CaixaEntrada.DeduzirICMSdePisConfinsNFESaidas
            cmbDeduzirICMSdePisConfinsSATNFC.SelectedValue = CaixaEntrada.DeduzirICMSdePisConfinsSATNFC
            cmbDeduzirICMSdePisConfinsECF.SelectedValue = CaixaEntrada.DeduzirICMSdePisConfinsECF
            cmbDeduzirICMSdePisConfinsNFEEntradas.SelectedValue = CaixaEntrada.DeduzirICMSdePisConfinsNFEEntradas
            cmbDeduzirICMSdePisConfinsDevolucoesEntradas.SelectedValue = CaixaEntrada.DeduzirICMSdePisConfinsDevolucoesEntradas
            cmbDeduzirICMSdePisConfinsDevolucoesSaidas.SelectedValue = CaixaEntrada.DeduzirICMSdePisConfinsDevolucoesSaidas
            txtDeduzirICMSdePisConfins_VigenciaInicialSaidas.Text = CaixaEntrada.DeduzirICMSdePisConfins_VigenciaInicialSaidas
            txtDeduzirICMSdePisConfins_VigenciaFinalSaidas.Text = CaixaEntrada.DeduzirICMSdePisConfins_VigenciaFinalSaidas
            txtDeduzirICMSdePisConfins_VigenciaInicialEntradas.Text = CaixaEntrada.DeduzirICMSdePisConfins_VigenciaInicialEntradas
            txtDeduzirICMSdePisConfins_VigenciaFinalEntradas.Text = CaixaEntrada.DeduzirICMSdePisConfins_VigenciaFinalEntradas

            ' "S" checks the XML option, "N" checks the bookkeeping option, and any other value
            ' clears both. The block after this one applies the same mapping again, so the final
            ' state is the same.
            If CaixaEntrada.ExclusaoICMSEntradasXML = "S" Then
                RDDeduzirICMSdePisConfinsNFEEntradasXML.Checked = True
                RDDeduzirICMSdePisConfinsNFEEntradasEscriturado.Checked = False
            ElseIf CaixaEntrada.ExclusaoICMSEntradasXML = "N" Then
                RDDeduzirICMSdePisConfinsNFEEntradasXML.Checked = False
                RDDeduzirICMSdePisConfinsNFEEntradasEscriturado.Checked = True
            Else
                RDDeduzirICMSdePisConfinsNFEEntradasXML.Checked = False
                RDDeduzirICMSdePisConfinsNFEEntradasEscriturado.Checked = False
            End If
            If CaixaEntrada.ExclusaoICMSEntradasXML = "S" Then
                RDDeduzirICMSdePisConfinsNFEEntradasXML.Checked = True
            ElseIf CaixaEntrada.ExclusaoICMSEntradasXML = "N" Then
                RDDeduzirICMSdePisConfinsNFEEntradasEscriturado.Checked = True
            Else
                RDDeduzirICMSdePisConfinsNFEEntradasXML.Checked = False
                RDDeduzirICMSdePisConfinsNFEEntradasEscriturado.Checked = False
            End If
            ' A blank contribution code leaves cmbCodContribuicao as it was. A non-blank code that
            ' matches no item prefix clears the selection through FindString's -1.
            If Not CaixaEntrada.CodContribuicao.Trim.Length = 0 Then
                cmbCodContribuicao.SelectedIndex = cmbCodContribuicao.FindString(CaixaEntrada.CodContribuicao)
            End If

            cmbNatRendPadraoR4080.SelectedValue = CaixaEntrada.NatRendPadraoR4080

            ' The layout type is matched on the first character of each item. No match leaves the
            ' selection at -1.
            cmbTipoLeiauteK010.SelectedIndex = -1
            For i = 0 To cmbTipoLeiauteK010.Items.Count - 1
                If Mid(cmbTipoLeiauteK010.Items.Item(i).ToString, 1, 1) = CaixaEntrada.TipoLeiauteK010 Then
                    cmbTipoLeiauteK010.SelectedIndex = i
                    Exit For
                End If
            Next
            'Usuario e Data de Alteração do Registro
            lblUsuarioAlteracao.Text = CaixaEntrada.UusarioAlteracao
            lblUltimaAlteracao.Text = CaixaEntrada.DatahoraAlteracao
            'Grid de Associações de Inscrições Estaduais Substitutas
            CarregaGridIESubs()
            'Habilita pesquisa e associação
            DataGridView2.Enabled = True
            btnExcluir.Enabled = True
            btnAssociar.Enabled = True
            'Bloquear Identificação
            txtIdentificacao.Enabled = False
            'RN-1 - Contrato. Alertar quando a Caixa de Entrada Referencial para Sincronização de Produtos está Divergente com Contrato
            If Not txtCaixaEntradaBaseRelacionaProduto.Text = txtCaixaEntradaBaseRelacionaProdutoOld.Text Then
                MsgBox("Caixa de Entrada Referencial para Sincronização de Produtos está Divergente com Contrato! Este Registro Precisa ser Salvo!", MsgBoxStyle.Exclamation, "MENSAGEM")
            End If
            'Desabilita Itens de Menu
            TabControl1.TabPages.Item(0).Enabled = False
            TabControl1.TabPages.Item(1).Enabled = False
            TabControl1.TabPages.Item(2).Enabled = False
            TabControl1.TabPages.Item(3).Enabled = False
            TabControl1.TabPages.Item(4).Enabled = False
            TabControl1.TabPages.Item(5).Enabled = False
            TabControl1.TabPages.Item(6).Enabled = False
            ' The group test uses txtGrupoEconomico, which was filled from the record above. The
            ' login is upper-cased before the comparison, so any casing of "ADMSUP" passes. Or
            ' evaluates all four operands.
            If txtGrupoEconomico.Text = "DORMENIA" Or TipoUsuario = "2" Or TipoUsuario = "5" Or My.Settings.UsuarioLogin.ToUpper = "ADMSUP" Then
                TabControl1.TabPages.Item(0).Enabled = True
                TabControl1.TabPages.Item(1).Enabled = True
                TabControl1.TabPages.Item(2).Enabled = True
                TabControl1.TabPages.Item(3).Enabled = True
                TabControl1.TabPages.Item(4).Enabled = True
                TabControl1.TabPages.Item(5).Enabled = True
                TabControl1.TabPages.Item(6).Enabled = True
            End If
            If txtIdentificacao.Enabled = True Then
                btnDeduzirICMSdePisConfins.Enabled = False
            Else
                btnDeduzirICMSdePisConfins.Enabled = True
            End If
            ' Regime "P" disables the NF-e entry deduction combo. Any other regime, including no
            ' selection, leaves it enabled.
            If cmbRegimeTributario.SelectedValue = "P" Then
                cmbDeduzirICMSdePisConfinsNFEEntradas.Enabled = False
            Else
                cmbDeduzirICMSdePisConfinsNFEEntradas.Enabled = True
            End If
        Catch ex As Exception
            ' Any exception raised during the load, such as an empty first cell, a failed select
            ' or an unreadable date, is shown to the user. The screen is then cleared so no partly
            ' loaded record stays visible.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            LimpaTela(sender, e)
        Finally
            ' Lowering the flag here instead of at the end of the Try keeps it from staying True
            ' after an early exit or an exception.
            CarregandoDadosCaixaEntrada = False
        End Try
    End Sub
End Class

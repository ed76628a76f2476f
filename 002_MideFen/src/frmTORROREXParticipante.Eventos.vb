Partial Public Class frmTORROREXParticipante

    Private Sub LimpaTela()
        For Each Caixa As TextBox In New TextBox() {txtCnpjCpf, txtRazaoSocial, txtEndereco, txtNro, txtComplemento, txtBairro, txtCodigoCidade, txtCidade, _
                                                    txtCodigoPais, txtPais, txtCep, txtIE, txtSuframa, txtTelefone, txtemail, txtInscricaoMunicipal, txtDataInclusao, _
                                                    txtALIQ_SN, txtContaContabil, txtCodigoServico, txtCodigoServicoSP, txttpServicoREINF, txtCPFProdutorRural, _
                                                    txtDataInicioCPRB, txtDataFIMCPRB, txtDataHoraCPOM}
            Caixa.Text = ""
        Next
        For Each Marca As CheckBox In New CheckBox() {chkConsiderarDesconto, chkConsiderarFreteSegDespesas, chkRegimeTributario, chkPossuiBenef, chkPossuiBenef44989, _
                                                      chkPossuiBenef38398, chkPossuiBenef36453_04, chkPossuiBenef35418_04, chkPossuiBenef47437_20, chkIgnorarConvenio34, _
                                                      chkNaoPossuiReduc, chkNaoPossuiReducST, chkCaixaEntradaNaoPossuiReduc, chkListaBranca, chkSIMEI, ckbCPRB, ckbCPOM, _
                                                      chkOptanteSimplesSublimiteReceitaBruta, chkTermoDeAcordo, chkProdutorRuralRecolhimentoFunrural}
            Marca.Checked = False
        Next
        For Each Combo As ComboBox In New ComboBox() {cmbUF, cmbAtiv39ICMS, cmbRegimePISCOFINS, cmbDeduzirICMSdePisConfinsParticipante}
            Combo.SelectedIndex = -1
        Next
    End Sub

    ''' <summary>
    ''' Lista os participantes: o CNPJ/CPF passado, ou a razão social que contém o nome passado ou o filtro.
    ''' </summary>
    Public Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        LimpaTela()
        Dim DB As New OleDb.OleDbConnection(ConnectionStringSPED)
        Dim cmd As New OleDb.OleDbCommand("", DB)
        Try
            Me.Cursor = Cursors.WaitCursor
            If CnpjCpfPassado.Trim.Length <> 0 Then
                cmd.CommandText = "select * from Participante (nolock) where CnpjCpf = ? order by RazaoSocial"
                cmd.Parameters.AddWithValue("@CnpjCpf", CnpjCpfPassado.Trim)
            Else
                cmd.CommandText = "select * from Participante (nolock) where RazaoSocial like ? order by RazaoSocial"
                cmd.Parameters.AddWithValue("@RazaoSocial", "%" & IIf(PromptNomePassado.Trim.Length <> 0, PromptNomePassado.Trim, txtRazaoSocialFiltro.Text.Trim) & "%")
            End If
            Dim Tabela As New DataTable
            Dim Atualiza As New OleDb.OleDbDataAdapter(cmd)
            Atualiza.Fill(Tabela)
            dtgDados.DataSource = Tabela
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class

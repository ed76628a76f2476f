Partial Public Class frm02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each Monta function passes two parallel arrays: Campos(i) names a column and Valores(i) is
    ''' the screen value compared with it, so both arrays must keep the same length and order.
    ''' Checkboxes are turned into "S" or "N" first, so the stored column is compared against that
    ''' letter. The returned string holds only the fields that differ.
    ''' </summary>
    Private Function MontaCamposLogAlteracaoDadosCadastrais() As String
        Return GravaLogAlteracaoAba("tabDadosCadastrais", New String() {"Nome", "Endereco", "Bairro", "CEP", "Cidade", "Telefone", "Contato", "Email", "Obs", "Suframa", "CodigoAcesso", "Ativo", "Notificacao", "BAK", "TipoArmazenagemECF"}, New Object() {txtNome.Text, txtEndereco.Text, txtBairro.Text, txtCEP.Text, txtCidade.Text, txtTelefone.Text, txtContato.Text, txtEmail.Text, txtObs.Text, txtSuframa.Text, txtCodigoAcesso.Text, IIf(chkAtivo.Checked, "S", "N"), IIf(chkNotificacao.Checked, "S", "N"), IIf(chkBAK.Checked, "S", "N"), cmbTipoArmazenagemECF.SelectedValue})
    End Function

    ''' <summary>
    ''' UF is compared by the combo's displayed text, while the Sefaz category uses SelectedValue.
    ''' An unselected combo gives Nothing, which GravaLogAlteracaoAba turns into an empty string
    ''' before comparing.
    ''' </summary>
    Private Function MontaCamposLogAlteracaoDadosIntegracao() As String
        Return GravaLogAlteracaoAba("tabDadosIntegracao", New String() {"IE", "Nro", "Complemento", "CodigoCidade", "UF", "InscricaoMunicipal", "CodigoServicoISS", "SerieRPS", "UsuarioSefaz", "CategoriaUsuarioSefaz"}, New Object() {txtIE.Text, txtNro.Text, txtComplemento.Text, txtCodigoCidade.Text, cmbUF.Text, txtInscricaoMunicipal.Text, txtCodigoServicoISS.Text, txtSerieRPS.Text, txtUsuarioSefaz.Text, cmbCategoriaUsuarioSefaz.SelectedValue})
    End Function

    ''' <summary>
    ''' Every value on this tab is plain text box content, compared after trimming on both sides.
    ''' </summary>
    Private Function MontaCamposLogAlteracaoDadosComplementares() As String
        Return GravaLogAlteracaoAba("tabDadosComplementares", New String() {"CNPJInterventor", "NomeInterventor", "IEInterventor", "IMInterventor", "EnderecoInterventor", "UFInterventor", "CFOPIsentasTrib", "CFOPSubs"}, New Object() {txtCNPJInterventor.Text, txtNomeInterventor.Text, txtIEInterventor.Text, txtIMInterventor.Text, txtEnderecoInterventor.Text, txtUFInterventor.Text, txtCFOPIsentasTrib.Text, txtCFOPSubs.Text})
    End Function

    ''' <summary>
    ''' CodContribuicao is compared on only the first two characters of the combo text, so text
    ''' beginning "01" compares as "01". The three Presuncao combos compare their displayed Text,
    ''' while the other combos compare SelectedValue.
    ''' </summary>
    Private Function MontaCamposLogAlteracaoDadosSPEDFederal() As String
        Return GravaLogAlteracaoAba("tabSPEDFederal", New String() {"RegimeTributario", "IndAtivSPEDFederal", "CodIncTrib", "IndAproCred", "CodTipoCont", "CodContribuicao", "COD_CTA", "COD_ATIV_ECON", "CodRecM205_08", "CodRecM205_12", "CodRecM605_08", "CodRecM605_12", "PresuncaoIRPJComercio", "PresuncaoIRPJServico", "PresuncaoCSLL", "BlocoP", "ConsiderarIPInoPISCOFINS", "ConsiderarComoMatrizFederal", "Assumir70_PisCofins_ProdutorRural", "DeduzirICMSdePisConfinsNFESaidas", "DeduzirICMSdePisConfinsNFEEntradas"}, New Object() {cmbRegimeTributario.SelectedValue, cmbIndAtivSPEDFederal.SelectedValue, cmbCodIncTrib.SelectedValue, cmbIndAproCred.SelectedValue, cmbCodTipoCont.SelectedValue, Mid(cmbCodContribuicao.Text, 1, 2), txtCOD_CTA.Text, txtCOD_ATIV_ECON.Text, txtCodRecM205_08.Text, txtCodRecM205_12.Text, txtCodRecM605_08.Text, txtCodRecM605_12.Text, cmbPresuncaoIRPJComercio.Text, cmbPresuncaoIRPJServico.Text, cmbPresuncaoCSLL.Text, IIf(chkBlocoP.Checked, "S", "N"), IIf(chkConsiderarIPInoPISCOFINS.Checked, "S", "N"), IIf(chkConsiderarComoMatrizFederal.Checked, "S", "N"), IIf(chkAssumir70_PisCofins_ProdutorRural.Checked, "S", "N"), cmbDeduzirICMSdePisConfinsNFESaidas.SelectedValue, cmbDeduzirICMSdePisConfinsNFEEntradas.SelectedValue})
    End Function

    ''' <summary>
    ''' TipoLeiauteK010 is compared on only the first character of the combo text.
    ''' </summary>
    Private Function MontaCamposLogAlteracaoDadosSPEDSefaz2() As String
        Return GravaLogAlteracaoAba("tabSPEDSefaz2", New String() {"LaudoGas55_CodigoProduto", "LaudoGas55_ReducaoICMS", "LaudoGas66_CodigoProduto", "LaudoGas66_ReducaoICMS", "ApuracaoCentralizada", "TipoLeiauteK010", "DataBaixaCNPJ", "NatRendPadraoR4080"}, New Object() {txtLaudoGas55_CodigoProduto.Text, txtLaudoGas55_ReducaoICMS.Text, txtLaudoGas66_CodigoProduto.Text, txtLaudoGas66_ReducaoICMS.Text, IIf(chkApuracaoCentralizada.Checked, "S", "N"), Mid(cmbTipoLeiauteK010.Text, 1, 1), txtDataBaixaCNPJ.Text, cmbNatRendPadraoR4080.SelectedValue})
    End Function

    ''' <summary>
    ''' The adjustment combos 11 to 54 are split over five tabs, each logged under its own Aba name.
    ''' Combo 14 appears in none of them.
    ''' </summary>
    Private Function MontaCamposLogAlteracaoDadosCodAjuste1() As String
        Return GravaLogAlteracaoAba("tabCodAjuste1", New String() {"COD_AJ_APUR_11", "COD_AJ_APUR_12", "COD_AJ_APUR_13", "COD_AJ_APUR_15", "COD_AJ_APUR_16", "COD_AJ_APUR_17"}, New Object() {cmbCodAjuste_11.SelectedValue, cmbCodAjuste_12.SelectedValue, cmbCodAjuste_13.SelectedValue, cmbCodAjuste_15.SelectedValue, cmbCodAjuste_16.SelectedValue, cmbCodAjuste_17.SelectedValue})
    End Function

    Private Function MontaCamposLogAlteracaoDadosCodAjuste2() As String
        Return GravaLogAlteracaoAba("tabCodAjuste2", New String() {"COD_AJ_APUR_18", "COD_AJ_APUR_19", "COD_AJ_APUR_20", "COD_AJ_APUR_21", "COD_AJ_APUR_22", "COD_AJ_APUR_23", "COD_AJ_APUR_24", "COD_AJ_APUR_25", "COD_AJ_APUR_26"}, New Object() {cmbCodAjuste_18.SelectedValue, cmbCodAjuste_19.SelectedValue, cmbCodAjuste_20.SelectedValue, cmbCodAjuste_21.SelectedValue, cmbCodAjuste_22.SelectedValue, cmbCodAjuste_23.SelectedValue, cmbCodAjuste_24.SelectedValue, cmbCodAjuste_25.SelectedValue, cmbCodAjuste_26.SelectedValue})
    End Function

    Private Function MontaCamposLogAlteracaoDadosCodAjuste3() As String
        Return GravaLogAlteracaoAba("tabCodAjuste3", New String() {"COD_AJ_APUR_27", "COD_AJ_APUR_28", "COD_AJ_APUR_29", "COD_AJ_APUR_30", "COD_AJ_APUR_31", "COD_AJ_APUR_32", "COD_AJ_APUR_33", "COD_AJ_APUR_34", "COD_AJ_APUR_35", "COD_AJ_APUR_36", "COD_AJ_APUR_37", "COD_AJ_APUR_38", "COD_AJ_APUR_39"}, New Object() {cmbCodAjuste_27.SelectedValue, cmbCodAjuste_28.SelectedValue, cmbCodAjuste_29.SelectedValue, cmbCodAjuste_30.SelectedValue, cmbCodAjuste_31.SelectedValue, cmbCodAjuste_32.SelectedValue, cmbCodAjuste_33.SelectedValue, cmbCodAjuste_34.SelectedValue, cmbCodAjuste_35.SelectedValue, cmbCodAjuste_36.SelectedValue, cmbCodAjuste_37.SelectedValue, cmbCodAjuste_38.SelectedValue, cmbCodAjuste_39.SelectedValue})
    End Function

    Private Function MontaCamposLogAlteracaoDadosCodAjuste4() As String
        Return GravaLogAlteracaoAba("tabCodAjuste4", New String() {"COD_AJ_APUR_40", "COD_AJ_APUR_41", "COD_AJ_APUR_42", "COD_AJ_APUR_43", "COD_AJ_APUR_44", "COD_AJ_APUR_45", "COD_AJ_APUR_46", "COD_AJ_APUR_47", "COD_AJ_APUR_48", "COD_AJ_APUR_49", "COD_AJ_APUR_50"}, New Object() {cmbCodAjuste_40.SelectedValue, cmbCodAjuste_41.SelectedValue, cmbCodAjuste_42.SelectedValue, cmbCodAjuste_43.SelectedValue, cmbCodAjuste_44.SelectedValue, cmbCodAjuste_45.SelectedValue, cmbCodAjuste_46.SelectedValue, cmbCodAjuste_47.SelectedValue, cmbCodAjuste_48.SelectedValue, cmbCodAjuste_49.SelectedValue, cmbCodAjuste_50.SelectedValue})
    End Function

    Private Function MontaCamposLogAlteracaoDadosCodAjuste5() As String
        Return GravaLogAlteracaoAba("tabCodAjuste5", New String() {"COD_AJ_APUR_51", "COD_AJ_APUR_52", "COD_AJ_APUR_53", "COD_AJ_APUR_54"}, New Object() {cmbCodAjuste_51.SelectedValue, cmbCodAjuste_52.SelectedValue, cmbCodAjuste_53.SelectedValue, cmbCodAjuste_54.SelectedValue})
    End Function
    ''' <summary>
    ''' Inscricoes of substitute taxpayer: the stored rows against the grid, as "UF/IE/Inicio/Fim;".
    ''' </summary>
    Private Function MontaCamposLogAlteracaoDadosInscSubstTributario() As String
        ' Tela collects the grid rows in the same "UF/IE/Inicio/Fim;" shape that the query below
        ' builds for each stored row.
        Dim Tela As String = ""
        ' Dates are written as dd/MM/yyyy to match SQL Server's convert style 103. Any other
        ' value, Nothing included, goes through & "", so Nothing becomes "".
        Dim Data = Function(v As Object) If(IsDate(v), Format(CDate(v), "dd/MM/yyyy"), v & "")
        For Each Linha As DataGridViewRow In DataGridView2.Rows
            ' The placeholder new row at the end of an editable grid is skipped. Rows are appended
            ' in grid order, while the query sorts by UF, InscricaoRG and VigenciaInicial, so the
            ' same entries in another order count as a change. Cells "SP", "123", Nothing, Nothing
            ' give "SP/123//;".
            If Not Linha.IsNewRow Then Tela &= Linha.Cells(0).Value & "/" & Linha.Cells(1).Value & "/" & Data(Linha.Cells(2).Value) & "/" & Data(Linha.Cells(3).Value) & ";"
        Next
        ' The custom query returns one row per stored entry under the alias IESubs, the same name
        ' as the single field. GravaLogAlteracaoAba then joins all rows into one string that can
        ' be compared with Tela.
        Return GravaLogAlteracaoAba("tabInscSubstTributario", New String() {"IESubs"}, New Object() {Tela}, "select IESubs = UF + '/' + InscricaoRG + '/' + convert(varchar(10), VigenciaInicial, 103) + '/' + convert(varchar(10), VigenciaFinal, 103) + ';' from TORROREXCaixaEntradaUFSubs where Identificacao = ? order by UF, InscricaoRG, VigenciaInicial")
    End Function

    ''' <summary>
    ''' As MontaCamposLogAlteracaoDadosSPEDSefaz, for the given columns of TORROREXCaixaEntrada and their
    ''' screen values: "Name=stored value|" of every column and of those that differ; a log row of
    ''' the tab Aba is written when any differs. Returns the differing ones.
    ''' </summary>
    Private Function GravaLogAlteracaoAba(ByVal Aba As String, ByVal Campos As String(), ByVal Valores As Object(), Optional ByVal Sql As String = "") As String
        ' The connection stays closed for the read, because the data adapter's Fill opens and
        ' closes it itself. It is opened explicitly only for the insert.
        Dim dbCn As New OleDb.OleDbConnection(My.Settings.ConnectionStringDB)
        Dim dbCmd As New OleDb.OleDbCommand("", dbCn)
        Dim Ds As New Data.DataSet
        Dim CamposSalvos As String = "", CamposAlterados As String = "", Salvo As String
        ' Without a custom query, the column list comes straight from Campos, so each name must be
        ' a real column of TORROREXCaixaEntrada.
        If Sql = "" Then Sql = "select " & Join(Campos, ",") & " from TORROREXCaixaEntrada where Identificacao = ?"
        dbCmd.CommandText = Sql
        ' OleDb binds ? placeholders by position, not by name. This one value fills the single ?
        ' of either query.
        dbCmd.Parameters.AddWithValue("@Identificacao", txtIdentificacao.Text.Trim())
        Dim dbDa As New OleDb.OleDbDataAdapter(dbCmd)
        dbDa.Fill(Ds, "CaixaEntrada")
        For i As Integer = 0 To Campos.Length - 1
            Salvo = ""
            ' The values of every returned row are appended together. With no rows, Salvo stays
            ' "".
            For Each Linha As DataRow In Ds.Tables("CaixaEntrada").Rows
                Salvo &= Linha(Campos(i)).ToString.Trim
            Next
            ' CamposSalvos records the stored value of every field, changed or not.
            CamposSalvos &= Campos(i) & "=" & Salvo & "|"
            ' A field counts as changed only when the record exists, so a company with no stored
            ' row logs nothing. The stored value is recorded, not the new one. If Ativo is stored
            ' as "S" and chkAtivo is unchecked ("N"), "Ativo=S|" is appended. A stored "ACME "
            ' matches a screen "ACME" after trimming. And evaluates both sides.
            If Ds.Tables("CaixaEntrada").Rows.Count > 0 And Salvo <> (Valores(i) & "").ToString.Trim Then CamposAlterados &= Campos(i) & "=" & Salvo & "|"
        Next
        ' No log row is written when no field differs.
        If CamposAlterados.Length > 0 Then
            dbCn.Open()
            ' DataHora comes from the database server's GETDATE, not from the client clock.
            dbCmd.CommandText = "insert into TORROREXCaixaEntrada_LogAlteracao (Usuario, DataHora, CaixaEntrada, Aba, TodosCamposSalvos, CamposAlterados) values (?, GETDATE(), ?, ?, ?, ?)"
            ' The select parameter must be removed first. The insert's four ? placeholders are
            ' filled in the order the parameters are added below, and a leftover parameter would
            ' shift them.
            dbCmd.Parameters.Clear()
            dbCmd.Parameters.AddWithValue("@Usuario", My.Settings.UsuarioLogin)
            dbCmd.Parameters.AddWithValue("@CaixaEntrada", txtIdentificacao.Text.Trim)
            dbCmd.Parameters.AddWithValue("@Aba", Aba)
            dbCmd.Parameters.AddWithValue("@TodosCamposSalvos", CamposSalvos)
            dbCmd.Parameters.AddWithValue("@CamposAlterados", CamposAlterados)
            ' Finally closes the connection even when the insert throws, and the exception still
            ' reaches the caller.
            Try
                dbCmd.ExecuteNonQuery()
            Finally
                dbCn.Close()
            End Try
        End If
        ' An empty string tells the caller that no field of this tab changed.
        Return CamposAlterados
    End Function

End Class

' Writes an audit entry when the SPED/Sefaz settings on the form differ from what is stored. The
' function reads the stored settings row for the identifier in txtIdentificacao and compares each
' stored column with its control on the form. It builds two pipe-delimited strings of
' "Name=value|" segments: one holds every stored value, the other holds only the stored values
' that differ from the form. When any difference is found, both strings go into
' TORROREXCaixaEntrada_LogAlteracao with the login user, server time, identifier and a fixed tab
' label. Because the strings hold the stored values, differences show only while the stored row
' still differs from the controls.
Imports MideFen

Partial Public Class frm02
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns the change string. An empty result means no row was found or no field differs, and
    ''' then nothing is inserted. Every compared control must be filled in. Combo boxes read through
    ''' SelectedValue need a selection, because calling ToString on a missing value throws before
    ''' any logging happens.
    ''' </summary>
    Private Function MontaCamposLogAlteracaoDadosSPEDSefaz() As String

        ' One command object serves both the select and the later insert, and its parameter list
        ' is cleared between the two.
        Dim dbCmd As New OleDb.OleDbCommand
        Dim dbDa As New OleDb.OleDbDataAdapter
        ' The connection stays closed for the select because the data adapter's Fill opens and
        ' closes it itself. That is why the insert below has to open it explicitly.
        Dim dbCn As New OleDb.OleDbConnection
        Dim Ds As New Data.DataSet
        ' CamposSalvos collects every stored field. CamposAlterados collects only the fields whose
        ' stored value differs from the form. Both use "Name=value|" segments.
        Dim Sql, CamposSalvos, CamposAlterados As String
        Dim Idx As Integer

        Sql = ""
        dbCn.ConnectionString = My.Settings.ConnectionStringDB
        dbCmd.Connection = dbCn
        CamposSalvos = ""
        CamposAlterados = ""
        Sql = "select "
        Sql = Sql + " IndAtiv,"
        Sql = Sql + " CLAS_ESTAB_IND,"
        Sql = Sql + " OptanteSimplesNacional,"
        Sql = Sql + " CIAPCentroCusto,"
        Sql = Sql + " CIAPDescricaoCusto,"
        Sql = Sql + " Perfil,"
        Sql = Sql + " Dt_Vencimento,"
        Sql = Sql + " Cod_Receita,"
        Sql = Sql + " IgnoraLmc,"
        Sql = Sql + " RegimeEspecialICMS,"
        Sql = Sql + " RegimeEspecialICMSDePara,"
        Sql = Sql + " RegimeEspecialICMS2,"
        Sql = Sql + " DataRegimeEspecialICMS2,"
        Sql = Sql + " RegimeBenefEspICMS,"
        ' The column is aliased so the row exposes it as ProdInsConsICMS, the name the loop below
        ' reads. Renaming the alias needs the same change there.
        Sql = Sql + " ProdInsConsICMS = ProdutoInsumoConsumoCreditoICMS,"
        Sql = Sql + " RegraCestaBasicaRJ,"
        Sql = Sql + " GeraCreditoCombustivel,"
        Sql = Sql + " ApuracaoCentralizada,"
        Sql = Sql + " CentralizaValores,"
        Sql = Sql + " IgnorarSPEDSefaz,"
        Sql = Sql + " CreditoOutorgado,"
        Sql = Sql + " VigenciaInicialCreditoOutorgado,"
        Sql = Sql + " VigenciaFinalCreditoOutorgado,"
        Sql = Sql + " LimiteCredito,"
        Sql = Sql + " VigenciaInicialLimiteCredito,"
        Sql = Sql + " VigenciaFinalLimiteCredito,"
        Sql = Sql + " IncluirIPISTLivroFiscalRJ,"
        Sql = Sql + " AjusteUnidC220,"
        Sql = Sql + " LiminarEnergia,"
        Sql = Sql + " CriterioPeriodoCalculoBlocoG,"
        Sql = Sql + " IntervencaoCSTProduto,"
        Sql = Sql + " IntervencaoCFOPTipoItem,"
        Sql = Sql + " IntervencaoValorContabilDiferente,"
        Sql = Sql + " IntervencaoAtividadeEmBranco,"
        Sql = Sql + " IntervencaoIEParticipanteDivergeIEXML,"
        Sql = Sql + " FlagAjustePerdaMesPosterior,"
        Sql = Sql + " PermiteCalculoInventario,"
        Sql = Sql + " CContabilInventario,"
        Sql = Sql + " Vl_Padrao_Divergencia,"
        Sql = Sql + " IncluirSTLivroFiscal,"
        Sql = Sql + " CodigoGenericoNFServico,"
        Sql = Sql + " CodigoGenericoNFServicoContratado,"
        Sql = Sql + " CodigoGenericoCTEOS,"
        Sql = Sql + " CodigoUsuario,"
        Sql = Sql + " CodigoContribuinte,"
        Sql = Sql + " CpfResponsavel,"
        Sql = Sql + " NomeResponsavel,"
        Sql = Sql + " EMailResponsavel"
        Sql = Sql + " from TORROREXCaixaEntrada "
        ' OleDb binds "?" placeholders by position, not by name, so the "@Identificacao" label is
        ' only descriptive.
        Sql = Sql + " where Identificacao = ?"
        dbCmd.CommandText = Sql
        ' The identifier is trimmed here and again in the insert, so both statements refer to the
        ' same key.
        dbCmd.Parameters.AddWithValue("@Identificacao", txtIdentificacao.Text.Trim())
        dbDa.SelectCommand = dbCmd
        ' The table name "CaixaEntrada" given here is the key that every lookup in the loop uses.
        dbDa.Fill(Ds, "CaixaEntrada")

        ' With zero rows the loop never runs, and the function returns an empty string without
        ' logging. With several rows, their segments are added one after another to the same two
        ' strings.
        For Idx = 0 To Ds.Tables("CaixaEntrada").Rows.Count - 1
            ' Each block follows one pattern. The stored value is added to CamposSalvos, and the
            ' same stored value is added to CamposAlterados when it differs from the control, so
            ' the log keeps the old value while the new one is on the form. IndAtiv is compared
            ' with the combo text untrimmed, so spaces around that text count as a difference.
            CamposSalvos = CamposSalvos + "IndAtiv=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IndAtiv").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("IndAtiv").ToString.Trim <> cmbIndAtiv.Text Then
                CamposAlterados = CamposAlterados + "IndAtiv=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IndAtiv").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "CLAS_ESTAB_IND=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CLAS_ESTAB_IND").ToString.Trim + "|"
            ' Only the first two characters of the combo text are compared, so an entry such as
            ' "05 something" matches a stored "05".
            If Ds.Tables("CaixaEntrada").Rows(Idx)("CLAS_ESTAB_IND").ToString.Trim <> Mid(cmbCLAS_ESTAB_IND.Text, 1, 2) Then
                CamposAlterados = CamposAlterados + "CLAS_ESTAB_IND=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CLAS_ESTAB_IND").ToString.Trim + "|"
            End If

            ' The log key is RegimeTributario even though the column is OptanteSimplesNacional, so
            ' readers of the log must use the key written here. The comparison uses the combo's
            ' SelectedValue, not its visible text.
            CamposSalvos = CamposSalvos + "RegimeTributario=" + Ds.Tables("CaixaEntrada").Rows(Idx)("OptanteSimplesNacional").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("OptanteSimplesNacional").ToString.Trim <> cmbOptanteSimplesNacional.SelectedValue.ToString.Trim Then
                CamposAlterados = CamposAlterados + "RegimeTributario=" + Ds.Tables("CaixaEntrada").Rows(Idx)("OptanteSimplesNacional").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "CIAPCentroCusto=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CIAPCentroCusto").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("CIAPCentroCusto").ToString.Trim <> txtCIAPCentroCusto.Text.Trim Then
                CamposAlterados = CamposAlterados + "CIAPCentroCusto=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CIAPCentroCusto").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "CIAPDescricaoCusto=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CIAPDescricaoCusto").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("CIAPDescricaoCusto").ToString.Trim <> txtCIAPDescricaoCusto.Text.Trim Then
                CamposAlterados = CamposAlterados + "CIAPDescricaoCusto=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CIAPDescricaoCusto").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "Perfil=" + Ds.Tables("CaixaEntrada").Rows(Idx)("Perfil").ToString.Trim + "|"
            ' Perfil is also compared through SelectedValue, which must be set, or the ToString
            ' call throws.
            If Ds.Tables("CaixaEntrada").Rows(Idx)("Perfil").ToString.Trim <> cmbPerfil.SelectedValue.ToString.Trim Then
                CamposAlterados = CamposAlterados + "Perfil=" + Ds.Tables("CaixaEntrada").Rows(Idx)("Perfil").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "Dt_Vencimento=" + Ds.Tables("CaixaEntrada").Rows(Idx)("Dt_Vencimento").ToString.Trim + "|"
            ' The due date is compared as plain text, not parsed as a date. The stored value's
            ' string form must match the box text exactly after trimming, or the field counts as
            ' changed.
            If Ds.Tables("CaixaEntrada").Rows(Idx)("Dt_Vencimento").ToString.Trim <> txtDt_Vencimento.Text.Trim Then
                CamposAlterados = CamposAlterados + "Dt_Vencimento=" + Ds.Tables("CaixaEntrada").Rows(Idx)("Dt_Vencimento").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "Cod_Receita=" + Ds.Tables("CaixaEntrada").Rows(Idx)("Cod_Receita").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("Cod_Receita").ToString.Trim <> txtCod_Receita.Text.Trim Then
                CamposAlterados = CamposAlterados + "Cod_Receita=" + Ds.Tables("CaixaEntrada").Rows(Idx)("Cod_Receita").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "IgnoraLmc=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IgnoraLmc").ToString.Trim + "|"
            ' Check boxes use the "S"/"N" convention: checked maps to "S" and unchecked to "N".
            ' Any stored value other than exactly "S" or "N", such as an empty column, is always
            ' reported as changed.
            If Ds.Tables("CaixaEntrada").Rows(Idx)("IgnoraLmc").ToString.Trim <> IIf(chkIgnoraLmc.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "IgnoraLmc=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IgnoraLmc").ToString.Trim + "|"
            End If

            ' The log key adds the suffix "_0320_Ou_0369" to the column name, and the next field
            ' gets the same suffix.
            CamposSalvos = CamposSalvos + "RegimeEspecialICMS_0320_Ou_0369=" + Ds.Tables("CaixaEntrada").Rows(Idx)("RegimeEspecialICMS").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("RegimeEspecialICMS").ToString.Trim <> IIf(chkRegimeEspecialICMS.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "RegimeEspecialICMS_0320_Ou_0369=" + Ds.Tables("CaixaEntrada").Rows(Idx)("RegimeEspecialICMS").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "RegimeEspecialICMSDePara_0320_Ou_0369=" + Ds.Tables("CaixaEntrada").Rows(Idx)("RegimeEspecialICMSDePara").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("RegimeEspecialICMSDePara").ToString.Trim <> IIf(chkRegimeEspecialICMSDePara.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "RegimeEspecialICMSDePara_0320_Ou_0369=" + Ds.Tables("CaixaEntrada").Rows(Idx)("RegimeEspecialICMSDePara").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "RegimeEspecial_0450_0470_ou_0550=" + Ds.Tables("CaixaEntrada").Rows(Idx)("RegimeEspecialICMS2").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("RegimeEspecialICMS2").ToString.Trim <> IIf(chkRegimeEspecialICMS2.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "RegimeEspecial_0450_0470_ou_0550=" + Ds.Tables("CaixaEntrada").Rows(Idx)("RegimeEspecialICMS2").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "DataRegimeEspecialICMS_0450_0470_ou_0550=" + Ds.Tables("CaixaEntrada").Rows(Idx)("DataRegimeEspecialICMS2").ToString.Trim + "|"
            ' Date fields follow a different rule. "  /  /" is the text of an empty masked date
            ' box. When the box or the stored column is empty, no difference is recorded, so
            ' setting or clearing a date never reaches CamposAlterados, though the stored value
            ' still goes to CamposSalvos. When both have values, CDate parses them, so a stored
            ' value with a time part equals the same calendar date typed in the box. An unparsable
            ' text makes CDate throw, and the function stops before logging.
            If txtDataRegimeEspecialICMS2.Text <> "  /  /" Then
                If Ds.Tables("CaixaEntrada").Rows(Idx)("DataRegimeEspecialICMS2").ToString.Trim <> "" Then
                    If CDate(Ds.Tables("CaixaEntrada").Rows(Idx)("DataRegimeEspecialICMS2").ToString.Trim) <> CDate(txtDataRegimeEspecialICMS2.Text.Trim) Then
                        CamposAlterados = CamposAlterados + "DataRegimeEspecialICMS_0450_0470_ou_0550=" + Ds.Tables("CaixaEntrada").Rows(Idx)("DataRegimeEspecialICMS2").ToString.Trim + "|"
                    End If
                End If
            End If

            ' The log key is AliqRegimeBenefEspICMSSaidas, while the column and check box use
            ' RegimeBenefEspICMS.
            CamposSalvos = CamposSalvos + "AliqRegimeBenefEspICMSSaidas=" + Ds.Tables("CaixaEntrada").Rows(Idx)("RegimeBenefEspICMS").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("RegimeBenefEspICMS").ToString.Trim <> IIf(chkRegimeBenefEspICMS.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "AliqRegimeBenefEspICMSSaidas=" + Ds.Tables("CaixaEntrada").Rows(Idx)("RegimeBenefEspICMS").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "ProdInsConsICMS=" + Ds.Tables("CaixaEntrada").Rows(Idx)("ProdInsConsICMS").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("ProdInsConsICMS").ToString.Trim <> IIf(chkProdInsConsICMS.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "ProdInsConsICMS=" + Ds.Tables("CaixaEntrada").Rows(Idx)("ProdInsConsICMS").ToString.Trim + "|"
            End If


            CamposSalvos = CamposSalvos + "RegraCestaBasicaRJ=" + Ds.Tables("CaixaEntrada").Rows(Idx)("RegraCestaBasicaRJ").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("RegraCestaBasicaRJ").ToString.Trim <> IIf(ChkRegraCestaBasicaRJ.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "RegraCestaBasicaRJ=" + Ds.Tables("CaixaEntrada").Rows(Idx)("RegraCestaBasicaRJ").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "GeraCreditoCombustivel=" + Ds.Tables("CaixaEntrada").Rows(Idx)("GeraCreditoCombustivel").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("GeraCreditoCombustivel").ToString.Trim <> IIf(chkGeraCreditoCombustivel.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "GeraCreditoCombustivel=" + Ds.Tables("CaixaEntrada").Rows(Idx)("GeraCreditoCombustivel").ToString.Trim + "|"
            End If


            CamposSalvos = CamposSalvos + "ApuracaoCentralizada=" + Ds.Tables("CaixaEntrada").Rows(Idx)("ApuracaoCentralizada").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("ApuracaoCentralizada").ToString.Trim <> IIf(chkApuracaoCentralizada.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "ApuracaoCentralizada=" + Ds.Tables("CaixaEntrada").Rows(Idx)("ApuracaoCentralizada").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "CentralizaValores=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CentralizaValores").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("CentralizaValores").ToString.Trim <> IIf(chkCentralizaValores.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "CentralizaValores=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CentralizaValores").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "IgnorarSPEDSefaz=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IgnorarSPEDSefaz").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("IgnorarSPEDSefaz").ToString.Trim <> IIf(chkIgnorarSPEDSefaz.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "IgnorarSPEDSefaz=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IgnorarSPEDSefaz").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "CreditoOutorgado=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CreditoOutorgado").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("CreditoOutorgado").ToString.Trim <> IIf(chkCreditoOutorgado.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "CreditoOutorgado=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CreditoOutorgado").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "VigenciaInicialCreditoOutorgado=" + Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaInicialCreditoOutorgado").ToString.Trim + "|"
            ' The same empty-mask and empty-column rule as DataRegimeEspecialICMS2 applies here
            ' and to the next three validity dates.
            If txtVigenciaInicialCreditoOutorgado.Text <> "  /  /" Then
                If Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaInicialCreditoOutorgado").ToString.Trim <> "" Then
                    If CDate(Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaInicialCreditoOutorgado").ToString.Trim) <> CDate(txtVigenciaInicialCreditoOutorgado.Text.Trim) Then
                        CamposAlterados = CamposAlterados + "VigenciaInicialCreditoOutorgado=" + Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaInicialCreditoOutorgado").ToString.Trim + "|"
                    End If
                End If
            End If

            CamposSalvos = CamposSalvos + "VigenciaFinalCreditoOutorgado=" + Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaFinalCreditoOutorgado").ToString.Trim + "|"
            If txtVigenciaFinalCreditoOutorgado.Text <> "  /  /" Then
                If Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaFinalCreditoOutorgado").ToString.Trim <> "" Then
                    If CDate(Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaFinalCreditoOutorgado").ToString.Trim) <> CDate(txtVigenciaFinalCreditoOutorgado.Text.Trim) Then
                        CamposAlterados = CamposAlterados + "VigenciaFinalCreditoOutorgado=" + Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaFinalCreditoOutorgado").ToString.Trim + "|"
                    End If
                End If
            End If

            CamposSalvos = CamposSalvos + "LimiteCredito=" + Ds.Tables("CaixaEntrada").Rows(Idx)("LimiteCredito").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("LimiteCredito").ToString.Trim <> IIf(chkLimiteCredito.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "LimiteCredito=" + Ds.Tables("CaixaEntrada").Rows(Idx)("LimiteCredito").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "VigenciaInicialLimiteCredito=" + Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaInicialLimiteCredito").ToString.Trim + "|"
            If txtVigenciaInicialLimiteCredito.Text <> "  /  /" Then
                If Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaInicialLimiteCredito").ToString.Trim <> "" Then
                    If CDate(Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaInicialLimiteCredito").ToString.Trim) <> CDate(txtVigenciaInicialLimiteCredito.Text.Trim) Then
                        CamposAlterados = CamposAlterados + "VigenciaInicialLimiteCredito=" + Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaInicialLimiteCredito").ToString.Trim + "|"
                    End If
                End If
            End If

            CamposSalvos = CamposSalvos + "VigenciaFinalLimiteCredito=" + Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaFinalLimiteCredito").ToString.Trim + "|"
            If txtVigenciaFinalLimiteCredito.Text <> "  /  /" Then
                If Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaFinalLimiteCredito").ToString.Trim <> "" Then
                    If CDate(Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaFinalLimiteCredito").ToString.Trim) <> CDate(txtVigenciaFinalLimiteCredito.Text.Trim) Then
                        CamposAlterados = CamposAlterados + "VigenciaFinalLimiteCredito=" + Ds.Tables("CaixaEntrada").Rows(Idx)("VigenciaFinalLimiteCredito").ToString.Trim + "|"
                    End If
                End If
            End If

            CamposSalvos = CamposSalvos + "IncluirIPISTLivroFiscalRJ=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IncluirIPISTLivroFiscalRJ").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("IncluirIPISTLivroFiscalRJ").ToString.Trim <> IIf(chkIncluirIPISTLivroFiscalRJ.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "IncluirIPISTLivroFiscalRJ=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IncluirIPISTLivroFiscalRJ").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "AjusteUnidC220=" + Ds.Tables("CaixaEntrada").Rows(Idx)("AjusteUnidC220").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("AjusteUnidC220").ToString.Trim <> IIf(chkAjusteUnidC220.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "AjusteUnidC220=" + Ds.Tables("CaixaEntrada").Rows(Idx)("AjusteUnidC220").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "LiminarEnergia=" + Ds.Tables("CaixaEntrada").Rows(Idx)("LiminarEnergia").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("LiminarEnergia").ToString.Trim <> IIf(chkLiminarEnergia.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "LiminarEnergia=" + Ds.Tables("CaixaEntrada").Rows(Idx)("LiminarEnergia").ToString.Trim + "|"
            End If

            ' The three radio buttons are reduced to the one-letter code kept in the column: "N"
            ' when rdbBlocoGNaoCalcula is checked, "A" for rdbBlocoGPeriodoAnterior, otherwise
            ' "P". "P" is also the result when none of them is checked. Declared inside the loop,
            ' it is recomputed for each row, always from the same controls.
            Dim CriterioPeriodoBlocoG As String = ""
            If rdbBlocoGNaoCalcula.Checked = True Then
                CriterioPeriodoBlocoG = "N"
            Else
                If rdbBlocoGPeriodoAnterior.Checked = True Then
                    CriterioPeriodoBlocoG = "A"
                Else
                    CriterioPeriodoBlocoG = "P"
                End If
            End If

            CamposSalvos = CamposSalvos + "CriterioPeriodoCalculoBlocoG=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CriterioPeriodoCalculoBlocoG").ToString.Trim + "|"
            ' The stored value is compared with the code derived above, so a stored value other
            ' than N, A or P always counts as changed.
            If Ds.Tables("CaixaEntrada").Rows(Idx)("CriterioPeriodoCalculoBlocoG").ToString.Trim <> CriterioPeriodoBlocoG Then
                CamposAlterados = CamposAlterados + "CriterioPeriodoCalculoBlocoG=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CriterioPeriodoCalculoBlocoG").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "IntervencaoCSTProduto=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoCSTProduto").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoCSTProduto").ToString.Trim <> IIf(chkIntervencaoCSTProduto.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "IntervencaoCSTProduto=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoCSTProduto").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "IntervencaoCFOPTipoItem=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoCFOPTipoItem").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoCFOPTipoItem").ToString.Trim <> IIf(chkIntervencaoCFOPTipoItem.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "IntervencaoCFOPTipoItem=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoCFOPTipoItem").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "IntervencaoValorContabilDiferente=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoValorContabilDiferente").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoValorContabilDiferente").ToString.Trim <> IIf(chkIntervencaoValorContabilDiferente.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "IntervencaoValorContabilDiferente=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoValorContabilDiferente").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "IntervencaoAtividadeEmBranco=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoAtividadeEmBranco").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoAtividadeEmBranco").ToString.Trim <> IIf(ckbIntervencaoAtividadeEmBranco.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "IntervencaoAtividadeEmBranco=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoAtividadeEmBranco").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "IntervencaoIEParticipanteDivergeIEXML=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoIEParticipanteDivergeIEXML").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoIEParticipanteDivergeIEXML").ToString.Trim <> IIf(ckbIntervencaoIEParticipanteDivergeIEXML.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "IntervencaoIEParticipanteDivergeIEXML=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IntervencaoIEParticipanteDivergeIEXML").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "FlagAjustePerdaMesPosterior=" + Ds.Tables("CaixaEntrada").Rows(Idx)("FlagAjustePerdaMesPosterior").ToString.Trim + "|"
            ' Only the first letter of the combo text is compared with the stored flag, and the
            ' next field does the same.
            If Ds.Tables("CaixaEntrada").Rows(Idx)("FlagAjustePerdaMesPosterior").ToString.Trim <> Mid(cmbCacularAjusteInventario2.Text, 1, 1) Then
                CamposAlterados = CamposAlterados + "FlagAjustePerdaMesPosterior=" + Ds.Tables("CaixaEntrada").Rows(Idx)("FlagAjustePerdaMesPosterior").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "PermiteCalculoInventario=" + Ds.Tables("CaixaEntrada").Rows(Idx)("PermiteCalculoInventario").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("PermiteCalculoInventario").ToString.Trim <> Mid(cmbPermiteCalculoInventario.Text, 1, 1) Then
                CamposAlterados = CamposAlterados + "PermiteCalculoInventario=" + Ds.Tables("CaixaEntrada").Rows(Idx)("PermiteCalculoInventario").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "CContabilInventario=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CContabilInventario").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("CContabilInventario").ToString.Trim <> txtCContabilInventario.Text.Trim Then
                CamposAlterados = CamposAlterados + "CContabilInventario=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CContabilInventario").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "Vl_Padrao_Divergencia=" + Ds.Tables("CaixaEntrada").Rows(Idx)("Vl_Padrao_Divergencia").ToString.Trim + "|"
            ' Unlike most text fields, this box is compared without Trim, so spaces typed around
            ' the value make the field count as changed. The comparison is textual, so a stored
            ' value formatted differently from the typed text, such as with a different number of
            ' decimal places, also counts as changed.
            If Ds.Tables("CaixaEntrada").Rows(Idx)("Vl_Padrao_Divergencia").ToString.Trim <> txtVL_PADRAO_DIVERGENCIA.Text Then
                CamposAlterados = CamposAlterados + "Vl_Padrao_Divergencia=" + Ds.Tables("CaixaEntrada").Rows(Idx)("Vl_Padrao_Divergencia").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "IncluirSTLivroFiscal=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IncluirSTLivroFiscal").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("IncluirSTLivroFiscal").ToString.Trim <> IIf(ChkIncluirSTLivroFiscal.Checked = True, "S", "N") Then
                CamposAlterados = CamposAlterados + "IncluirSTLivroFiscal=" + Ds.Tables("CaixaEntrada").Rows(Idx)("IncluirSTLivroFiscal").ToString.Trim + "|"
            End If

            ' The remaining text boxes are trimmed before comparison, so spacing alone never
            ' registers as a change in them.
            CamposSalvos = CamposSalvos + "CodigoGenericoNFServico=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoGenericoNFServico").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoGenericoNFServico").ToString.Trim <> txtCodigoGenericoNFServico.Text.Trim Then
                CamposAlterados = CamposAlterados + "CodigoGenericoNFServico=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoGenericoNFServico").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "CodigoGenericoNFServicoContratado=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoGenericoNFServicoContratado").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoGenericoNFServicoContratado").ToString.Trim <> txtCodigoGenericoNFServicoContratado.Text.Trim Then
                CamposAlterados = CamposAlterados + "CodigoGenericoNFServicoContratado=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoGenericoNFServicoContratado").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "CodigoGenericoCTEOS=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoGenericoCTEOS").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoGenericoCTEOS").ToString.Trim <> txtCodigoGenericoCTEOS.Text.Trim Then
                CamposAlterados = CamposAlterados + "CodigoGenericoCTEOS=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoGenericoCTEOS").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "CodigoUsuario=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoUsuario").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoUsuario").ToString.Trim <> txtCodigoUsuario.Text.Trim Then
                CamposAlterados = CamposAlterados + "CodigoUsuario=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoUsuario").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "CodigoContribuinte=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoContribuinte").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoContribuinte").ToString.Trim <> txtCodigoContribuinte.Text.Trim Then
                CamposAlterados = CamposAlterados + "CodigoContribuinte=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CodigoContribuinte").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "CpfResponsavel=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CpfResponsavel").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("CpfResponsavel").ToString.Trim <> txtCpfResponsavel.Text.Trim Then
                CamposAlterados = CamposAlterados + "CpfResponsavel=" + Ds.Tables("CaixaEntrada").Rows(Idx)("CpfResponsavel").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "NomeResponsavel=" + Ds.Tables("CaixaEntrada").Rows(Idx)("NomeResponsavel").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("NomeResponsavel").ToString.Trim <> txtNomeResponsavel.Text.Trim Then
                CamposAlterados = CamposAlterados + "NomeResponsavel=" + Ds.Tables("CaixaEntrada").Rows(Idx)("NomeResponsavel").ToString.Trim + "|"
            End If

            CamposSalvos = CamposSalvos + "EMailResponsavel=" + Ds.Tables("CaixaEntrada").Rows(Idx)("EMailResponsavel").ToString.Trim + "|"
            If Ds.Tables("CaixaEntrada").Rows(Idx)("EMailResponsavel").ToString.Trim <> txtEMailResponsavel.Text.Trim Then
                CamposAlterados = CamposAlterados + "EMailResponsavel=" + Ds.Tables("CaixaEntrada").Rows(Idx)("EMailResponsavel").ToString.Trim + "|"
            End If

        Next Idx

        ' The log row is written only when some field differs; a filled CamposSalvos alone never
        ' causes an insert.
        If CamposAlterados.Trim.Length > 0 Then
            ' Fill left the connection closed, so it is opened here. The state check avoids
            ' calling Open on a connection that is already open.
            If dbCn.State = ConnectionState.Closed Then
                dbCn.Open()
            End If

            Sql = "insert into TORROREXCaixaEntrada_LogAlteracao ("
            Sql = Sql + "Usuario,"
            Sql = Sql + "DataHora,"
            Sql = Sql + "CaixaEntrada,"
            Sql = Sql + "Aba,"
            Sql = Sql + "TodosCamposSalvos,"
            Sql = Sql + "CamposAlterados"
            Sql = Sql + ") values ("
            Sql = Sql + "?,"
            Sql = Sql + "GETDATE(),"
            Sql = Sql + "?,"
            Sql = Sql & Funcoes.aspas("tabDadosSPEDSefaz") & ","
            Sql = Sql + "?,"
            Sql = Sql + "?"
            Sql = Sql + ")"
            dbCmd.CommandText = Sql
            ' Clearing removes the select's identifier parameter. Without this, that value would
            ' bind to the first "?" and every later value would shift one place.
            dbCmd.Parameters.Clear()
            ' The parameters are added in the same order as their markers, so reordering these
            ' lines changes which column receives which value.
            dbCmd.Parameters.AddWithValue("@Usuario", My.Settings.UsuarioLogin)
            dbCmd.Parameters.AddWithValue("@CaixaEntrada", txtIdentificacao.Text.Trim)
            dbCmd.Parameters.AddWithValue("@TodosCamposSalvos", CamposSalvos)
            dbCmd.Parameters.AddWithValue("@CamposAlterados", CamposAlterados)
            ' Finally closes the connection whether or not the insert succeeds. An insert error
            ' still reaches the caller after the close.
            Try
                dbCmd.ExecuteNonQuery()
            Finally
                If dbCn.State = ConnectionState.Open Then
                    dbCn.Close()
                End If
            End Try
        End If

        ' The returned string holds the old values of the changed fields, for example "Perfil=A|"
        ' when only the profile changed from a stored "A".
        Return CamposAlterados

    End Function


End Class

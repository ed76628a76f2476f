Partial Public Class frmNF

    ''' <summary>
    ''' Opens the validation monitor on the access key of the note selected in the list, with this
    ''' screen's inbox and settings; Enter in the key loads the note. Called from here, the monitor
    ''' closes itself after saving, and the list is read again.
    ''' </summary>
    Private Sub btnValidarAutenticar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidarAutenticar.Click
        ' CurrentRow is Nothing when the grid has no rows or no current cell, and the access key
        ' is read from that row at the end, so the method stops here with a message before it
        ' builds the monitor.
        If DataGridView1.CurrentRow Is Nothing Then
            MsgBox("Nenhuma Nota Fiscal Selecionada", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        ' The monitor gets all its context through public fields, and each one must be set before
        ' ShowDialog, because its Load handler already reads MySettingsPRD, MySettingsINTE,
        ' MySettingsTSPED and NomeDatabaseSPED to choose UsarBaseFisicaSPED.
        Dim frm As New frmRFDMonitorValidacaoNova
        frm.OrigemChamada = "VisualizacaoNF"
        frm.TipoDOCOperacao = Documento
        ' Identificacao becomes the monitor's inbox: its first 8 characters select the public
        ' certificate, and it is the CaixaEntrada under which product links are saved when no
        ' other inbox is given.
        frm.Identificacao = Identificacao
        frm.NomeCaixaEntrada = NomeIdentificacao
        ' The GNRE calculation refuses the note when this inbox state equals the issuer state.
        frm.UFCaixaEntrada = vUF
        frm.WorkStation = WorkStation
        frm.NomeComputador = NomeComputador
        frm.ConnectionStringDB2 = My.Settings.ConnectionStringDB2
        ' ConnectionStringDB reaches the monitor as ConnectionStringDBCentralizador, the database
        ' where product links are saved when the physical SPED base is not used.
        frm.ConnectionStringDBCentralizador = My.Settings.ConnectionStringDB
        frm.MySettingsConnectionStringSPED = ConnectionStringSPED
        frm.NomeDatabaseSPED = NomeDatabaseSPED
        frm.OpcaoCertificadoPublico = OpcaoCertificadoPublico
        frm.MySettingsIDCentralizador = MySettingsIDCentralizador
        frm.NomeCentralizador = My.Settings.NomeCentralizador
        frm.MySettingsUsuarioLogin = My.Settings.UsuarioLogin
        frm.MySettingsCertificadoSerial = MySettingsCertificadoSerial
        frm.MySettingsPathNFeXML = MySettingsPathNFeXML
        frm.MySettingsNotaFiscalSQL = MySettingsNotaFiscalSQL
        frm.MySettingsTicketCompetenciaFechada = My.Settings.TicketCompetenciaFechada
        frm.MySettingsDigitarProdutoRelacionado = My.Settings.DigitarProdutoRelacionado
        frm.MySettingsPermCadastroProdutos = My.Settings.PermCadastroProdutos
        frm.MySettingsPermSincronizacaoCad = My.Settings.PermSincronizacaoCad
        frm.MySettingsValidaNCM = My.Settings.ValidaNCM
        frm.MySettingsBloqueioAplicacao = My.Settings.BloqueioAplicacao
        frm.MySettingsCfopBloqueio = My.Settings.CfopBloqueio
        frm.VinculaManifestacaoValidacao = VinculaManifestacaoValidacao
        frm.Manifestacao = Manifestacao
        frm.TSPED = TSPED
        ' TSPED fills both fields, and MySettingsTSPED is the one that Load passes into the
        ' physical SPED base choice.
        frm.MySettingsTSPED = TSPED
        frm.SPK = SPK
        frm.INV = INV
        frm.WSProducaoPRD = WSProducaoPRD
        frm.MySettingsPRD = PRD
        frm.MySettingsINTE = INTE
        frm.IndAtiv = IndAtiv
        ' When it is not empty, this inbox replaces Identificacao as the CaixaEntrada in the
        ' product-link lookup, update and insert.
        frm.MinhaCaixaEntradaBaseRelacionaProduto = vCaixaEntradaBaseRelacionaProduto
        frm.LimiteDiasManifestValidEstadual = LimiteDiasManifestValidEstadual
        frm.LimiteDiasManifestValidInterEstadual = LimiteDiasManifestValidInterEstadual
        frm.AssumirZerosPLU = AssumirZerosPLU
        frm.RelacionarProdutosNaoCadastrados = RelacionarProdutosNaoCadastrados
        frm.RevalidarNotasJaImportadasTSPED = RevalidarNotasJaImportadasTSPED
        frm.FlagCod9999 = FlagCod9999
        frm.ObrigatorioProdutoValidacao = ObrigatorioProdutoValidacao
        frm.ObrigatorioDigitarDataApuracao = ObrigatorioDigitarDataApuracao
        frm.txtChaveAcessoNFE.Text = DataGridView1.CurrentRow.Cells("ChaveAcessoNFE").Value.ToString.Trim
        frm.ShowDialog()
        btnRefresh_Click(sender, e)
    End Sub

End Class

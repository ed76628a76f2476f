Imports System.Data.OleDb
Partial Public Class CaixaEntrada

    ''' <summary>
    ''' Saves the inbox's member values in two transactions, one per connection. It first writes the
    ''' full row of RFDCaixaEntrada on DB, appending a change log entry. Then it writes a subset of
    ''' the fields to this centralizer's RFDCaixaEntrada row on DB2. Finally, when a grid is passed,
    ''' it replaces the inbox's RFDCaixaEntradaUFSubs rows. The method returns True only when every
    ''' step has run and both commits are done. Any early exit or exception shows a message box and
    ''' returns False, with both transactions rolled back if they were still pending.
    ''' </summary>
    Public Function AlterarRegistro(ByRef DataGridView2 As DataGridView, ByVal MySettingsIDCentralizador As String, ByVal MySettingsUsuarioLogin As String, ByVal MySettingsNomeUsuario As String) As Boolean
        ' False is the default result, so every Exit Function path, including the ones inside the
        ' Catch blocks, returns False; only reaching the end of the method sets True.
        AlterarRegistro = False
        Dim GDFELight As String, linha As String, i As Integer
        Dim trechoSenhaSefaz As String
        ' Both transaction fields are reset so that the Catch blocks, which roll back whatever is
        ' not Nothing, only act on transactions started by this call.
        objTran = Nothing
        objTran2 = Nothing
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            If DB2.State = ConnectionState.Closed Then DB2.Open()


            ' At most one inbox may centralize values. The check counts other inboxes flagged 'S',
            ' with null counted as not flagged, and excludes this Identificacao so that re-saving
            ' the current centralizer passes. For example, if inbox A is already 'S' and B is
            ' saved with the flag set, the count is 1 and nothing is written.
            If CentralizaValores = True Then
                SQL = "SELECT COUNT(*) FROM RFDCAIXAENTRADA WHERE ISNULL(CentralizaValores, '') = 'S' AND Identificacao <> " & Funcoes.aspas(Identificacao)
                cmd.CommandText = SQL
                ' This check runs before any transaction is opened, so exiting here leaves both
                ' databases unchanged; the Finally block still closes both connections.
                If Val(cmd.ExecuteScalar.ToString) > 0 Then
                    MsgBox("Somente uma Caixa de Entrada pode ser Configurada como Centralizadora de Valores!", vbCritical, "MENSAGEM")
                    Exit Function
                End If
            End If

            ' OleDb requires a command's Transaction property to be set whenever its connection
            ' has a pending local transaction, so cmd and cmd2 are bound right after each
            ' BeginTransaction and before their next Execute call.
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            objTran2 = DB2.BeginTransaction
            cmd2.Transaction = objTran2

            ' A single UPDATE is built in which every fragment ends with a comma so the next
            ' fragment can follow; the final assignment, LogAlteracao, carries none before the
            ' WHERE clause. This exact prefix text is removed again when the log entry is built,
            ' so the two must stay identical.
            SQL = "update RFDCaixaEntrada set "
            SQL = SQL & "nome = " & aspas(Nome) & ","
            SQL = SQL & "obs = " & aspas(Obs) & ","
            SQL = SQL & "email = " & aspas(Email) & ","

            SQL = SQL & "Endereco = " & aspas(Endereco) & ","
            SQL = SQL & "Bairro = " & aspas(Bairro) & ","
            SQL = SQL & "Nro        = " & aspas(Nro) & ","
            SQL = SQL & "Complemento= " & aspas(Complemento) & ","
            SQL = SQL & "IE         = " & aspas(IE) & ","

            SQL = SQL & "CNAE        = " & aspas(CNAE) & ","
            SQL = SQL & "Cidade = " & aspas(Cidade) & ","
            SQL = SQL & "CodigoCidade = " & aspas(CodigoCidade) & ","
            SQL = SQL & "UF = " & aspas(UF) & ","
            SQL = SQL & "CEP = " & aspas(CEP) & ","

            SQL = SQL & "Telefone = " & aspas(Telefone) & ","
            SQL = SQL & "Contato = " & aspas(Contato) & ","

            SQL = SQL & "NomeRegraConversaoICMS = " & aspas(NomeRegraConversaoICMS) & ","
            SQL = SQL & "NomeRegraConversaoIPI = " & aspas(NomeRegraConversaoIPI) & ","
            SQL = SQL & "NomeRegraConversaoPISCOFINS = " & aspas(NomeRegraConversaoPISCOFINS) & ","
            SQL = SQL & "RegraConversaoCadProdutos = " & aspas(RegraConversaoCadProdutos) & ","
            SQL = SQL & "RegraConversaoCadProdutosSaida = " & aspas(RegraConversaoCadProdutosSaida) & ","
            SQL = SQL & "AssumirZerosPLU = " & aspas(AssumirZerosPLU) & ","

            SQL = SQL & "AliqPISDefault = " & SQLDecimal(AliqPISDefault) & ","
            SQL = SQL & "AliqCOFINSDefault = " & SQLDecimal(AliqCOFINSDefault) & ","

            ' Boolean members are stored as 'S' or 'N' text.
            SQL = SQL & "ecf = " & aspas(IIf(ECF = True, "S", "N")) & ","
            SQL = SQL & "nfvc = " & aspas(IIf(NFVC = True, "S", "N")) & ","
            SQL = SQL & "nf1 = " & aspas(IIf(NF1 = True, "S", "N")) & ","
            SQL = SQL & "nfe = " & aspas(IIf(NFE = True, "S", "N")) & ","
            ' SPED is always written as 'N', whatever the inbox's other settings are.
            SQL = SQL & "SPED = " & aspas("N") & ","
            SQL = SQL & "BAK = " & aspas(IIf(BAK = True, "S", "N")) & ","

            SQL = SQL & "codigoacesso = " & aspas(CodigoAcesso) & ","
            SQL = SQL & "Notificacao = " & aspas(IIf(Notificacao = True, "S", "N")) & ","

            SQL = SQL & "TipoArmazenagemECF = " & aspas(TipoArmazenagemECF) & ","

            SQL = SQL & "BlocoP = " & aspas(IIf(BlocoP = True, "S", "N")) & ","
            SQL = SQL & "FlagAjustePerdaMesPosterior = " & aspas(FlagAjustePerdaMesPosterior) & ","

            SQL = SQL & "COD_ATIV_ECON = " & aspas(COD_ATIV_ECON) & ","

            SQL = SQL & "CodigoGenericoNFServico = " & aspas(CodigoGenericoNFServico) & ","
            SQL = SQL & "CodigoGenericoNFServicoContratado = " & aspas(CodigoGenericoNFServicoContratado) & ","
            SQL = SQL & "CodigoGenericoCTEOS = " & aspas(CodigoGenericoCTEOS) & ","
            SQL = SQL & "FlagCod9999 = " & aspas(IIf(FlagCod9999 = True, "S", "N")) & ","
            SQL = SQL & "ObrigatorioProdutoValidacao = " & aspas(IIf(ObrigatorioProdutoValidacao = True, "S", "N")) & ","
            SQL = SQL & "ImportarAutomaticoNoErroValidacao = " & aspas(IIf(ImportarAutomaticoNoErroValidacao = True, "S", "N")) & ","
            SQL = SQL & "Manifestacao = " & aspas(IIf(Manifestacao = True, "S", "N")) & ","
            SQL = SQL & "ObrigatorioDigitarDataApuracao = " & aspas(IIf(ObrigatorioDigitarDataApuracao = True, "S", "N")) & ","
            SQL = SQL & "VinculaManifestacaoValidacao = " & aspas(VinculaManifestacaoValidacao) & ","
            SQL = SQL & "ObrigatorioValidarDuplicata = " & aspas(IIf(ObrigatorioValidarDuplicata = True, "S", "N")) & ","
            SQL = SQL & "BloqueiaSemGNRE = " & aspas(IIf(BloqueiaSemGNRE = True, "S", "N")) & ","
            SQL = SQL & "BloqueiaSemReferenciada = " & aspas(IIf(BloqueiaSemReferenciada = True, "S", "N")) & ","
            SQL = SQL & "BloqueiaProdutorRural = " & aspas(IIf(BloqueiaProdutorRural = True, "S", "N")) & ","
            SQL = SQL & "RegimeBenefEspICMS = " & aspas(IIf(RegimeBenefEspICMS = True, "S", "N")) & ","
            SQL = SQL & "IntervencaoCSTProduto = " & aspas(IIf(IntervencaoCSTProduto = True, "S", "N")) & ","
            SQL = SQL & "RegraCestaBasicaRJ = " & aspas(IIf(RegraCestaBasicaRJ = True, "S", "N")) & ","
            SQL = SQL & "GeraCreditoCombustivel = " & aspas(IIf(GeraCreditoCombustivel = True, "S", "N")) & ","
            SQL = SQL & "CentralizaValores = " & aspas(IIf(CentralizaValores = True, "S", "N")) & ","
            SQL = SQL & "ApuracaoCentralizada = " & aspas(IIf(ApuracaoCentralizada = True, "S", "N")) & ","
            SQL = SQL & "IgnorarSPEDSefaz = " & aspas(IIf(IgnorarSPEDSefaz = True, "S", "N")) & ","
            SQL = SQL & "IgnoraLMC = " & aspas(IIf(IgnoraLMC = True, "S", "N")) & ","
            SQL = SQL & "ConsiderarIPInoPISCOFINS = " & aspas(IIf(ConsiderarIPInoPISCOFINS = True, "S", "N")) & ","
            SQL = SQL & "LiminarEnergia = " & aspas(IIf(LiminarEnergia = True, "S", "N")) & ","
            SQL = SQL & "flagGeraNCM_Branco_TipoItemUsoConsumo = " & aspas(IIf(flagGeraNCM_Branco_TipoItemUsoConsumo = True, "S", "N")) & ","
            SQL = SQL & "IntervencaoFatorConversaoXML = " & aspas(IIf(IntervencaoFatorConversaoXML = True, "S", "N")) & ","
            SQL = SQL & "IntervencaoCFOPTipoItem = " & aspas(IIf(IntervencaoCFOPTipoItem = True, "S", "N")) & ","
            SQL = SQL & "IntervencaoCFOPTipoItemSaida = " & aspas(IIf(IntervencaoCFOPTipoItemSaida = True, "S", "N")) & ","
            SQL = SQL & "IntervencaoValorContabilDiferente = " & aspas(IIf(IntervencaoValorContabilDiferente = True, "S", "N")) & ","
            SQL = SQL & "IntervencaoAtividadeEmBranco = " & aspas(IIf(IntervencaoAtividadeEmBranco = True, "S", "N")) & ","
            SQL = SQL & "IntervencaoIEParticipanteDivergeIEXML = " & aspas(IIf(IntervencaoIEParticipanteDivergeIEXML = True, "S", "N")) & ","
            SQL = SQL & "IntervencaoTamanhoIEParticipanteDivergenteUF = " & aspas(IIf(IntervencaoTamanhoIEParticipanteDivergenteUF = True, "S", "N")) & ","
            SQL = SQL & "Assumir70_PisCofins_ProdutorRural = " & aspas(IIf(Assumir70_PisCofins_ProdutorRural = True, "S", "N")) & ","
            SQL = SQL & "AssumirCNPJPLU = " & aspas(IIf(AssumirCNPJPLU = True, "S", "N")) & ","
            SQL = SQL & "NaoAplicarMateriaPrima0002 = " & aspas(IIf(NaoAplicarMateriaPrima0002 = True, "S", "N")) & ","
            SQL = SQL & "RelacionarProdutoPeloEAN = " & aspas(IIf(RelacionarProdutoPeloEAN = True, "S", "N")) & ","
            SQL = SQL & "IntervensaoEmissaoPropriaICMS = " & aspas(IIf(IntervensaoEmissaoPropriaICMS = True, "S", "N")) & ","
            SQL = SQL & "IntervensaoEmissaoPropriaPISCOFINS = " & aspas(IIf(IntervensaoEmissaoPropriaPISCOFINS = True, "S", "N")) & ","
            SQL = SQL & "RegimeEspecialICMS = " & aspas(IIf(RegimeEspecialICMS = True, "S", "N")) & ","
            SQL = SQL & "RegimeEspecialICMSDePara = " & aspas(IIf(RegimeEspecialICMSDePara = True, "S", "N")) & ","
            SQL = SQL & "RegimeEspecialICMS2 = " & aspas(IIf(RegimeEspecialICMS2 = True, "S", "N")) & ","
            SQL = SQL & "DataRegimeEspecialICMS2 = " & SQLDate(DataRegimeEspecialICMS2, "S", "smalldatetime") & ","

            SQL = SQL & "Ativo = " & aspas(IIf(Ativo = True, "S", "N")) & ","
            SQL = SQL & "TORROREXWeb = " & aspas(IIf(TORROREXWeb = True, "S", "N")) & ","

            ' The Sefaz user and password are quoted inline by doubling single quotes instead of
            ' going through aspas. The password fragment is kept in its own variable so the exact
            ' same text can be cut out of the log entry later.
            SQL = SQL & "UsuarioSefaz = '" & Replace(UsuarioSefaz, "'", "''") & "',"
            trechoSenhaSefaz = "SenhaSefaz = '" & Replace(SenhaSefaz, "'", "''") & "',"
            SQL = SQL & trechoSenhaSefaz
            SQL = SQL & "CategoriaUsuarioSefaz = " & aspas(CategoriaUsuarioSefaz) & ","

            SQL = SQL & "ChaveConsultaSATSefaz = " & aspas(ChaveConsultaSATSefaz) & ","

            SQL = SQL & "CodigoServicoISS = " & aspas(CodigoServicoISS) & ","
            SQL = SQL & "InscricaoMunicipal = " & aspas(InscricaoMunicipal) & ","
            SQL = SQL & "SerieRPS = " & aspas(SerieRPS) & ","

            SQL = SQL & "CFOPIsentasTrib = " & aspas(CFOPIsentasTrib) & ","
            SQL = SQL & "CFOPSubs = " & aspas(CFOPSubs) & ","
            ' Val reads the leading number of the text and yields 0 for text that has none, so "15
            ' dias" is written as 15 and "" as 0.
            SQL = SQL & "LimiteDiasManifestValidEstadual = " & Val(LimiteDiasManifestValidEstadual) & ","
            SQL = SQL & "LimiteDiasManifestValidInterEstadual = " & Val(LimiteDiasManifestValidInterEstadual) & ","
            SQL = SQL & "DiasManifestNRealizadaEstadual = " & Val(DiasManifestNRealizadaEstadual) & ","
            SQL = SQL & "DiasManifestNRealizadaInterEstadual = " & Val(DiasManifestNRealizadaInterEstadual) & ","
            SQL = SQL & "GrupoEconomico = " & aspas(GrupoEconomico) & ","
            SQL = SQL & "CaixaEntradaBaseRelacionaProduto = " & aspas(CaixaEntradaBaseRelacionaProduto) & ","
            SQL = SQL & "CertificadoSubject = " & aspas(CertificadoSubject) & ","
            SQL = SQL & "CertificadoSerial = " & aspas(CertificadoSerial) & ","
            SQL = SQL & "Suframa = " & aspas(Suframa) & ","
            SQL = SQL & "OptanteSimplesNacional = " & aspas(OptanteSimplesNacional) & ","
            SQL = SQL & "RegimeTributario = " & aspas(RegimeTributario) & ","
            SQL = SQL & "Perfil = " & aspas(Perfil) & ","
            SQL = SQL & "IndAtiv = " & aspas(IndAtiv) & ","
            SQL = SQL & "CLAS_ESTAB_IND = " & aspas(CLAS_ESTAB_IND) & ","
            SQL = SQL & "IndAtivSPEDFederal = " & aspas(IndAtivSPEDFederal) & ","
            SQL = SQL & "IndAtivAnexo = " & aspas(IndAtivAnexo) & ","
            SQL = SQL & "SeparaDAS = " & aspas(IIf(SeparaDAS, "S", "N")) & ","
            SQL = SQL & "FatorR = " & aspas(IIf(FatorR, "S", "N")) & ","
            SQL = SQL & "CPFResponsavelSimplesNacional = " & aspas(CPFResponsavelSimplesNacional) & ","
            SQL = SQL & "CodigoAcessoSimplesNacional = " & aspas(CodigoAcessoSimplesNacional) & ","

            SQL = SQL & "CodIncTrib = " & aspas(CodIncTrib) & ","
            SQL = SQL & "IndAproCred = " & aspas(IndAproCred) & ","
            SQL = SQL & "CodTipoCont = " & aspas(CodTipoCont) & ","
            SQL = SQL & "CodContribuicao = " & aspas(CodContribuicao) & ","
            SQL = SQL & "DefaulUsoNFEntrada = " & aspas(DefaulUsoNFEntrada) & ","
            SQL = SQL & "CNPJInterventor = " & aspas(CNPJInterventor) & ","
            SQL = SQL & "NomeInterventor = " & aspas(NomeInterventor) & ","
            SQL = SQL & "IEInterventor = " & aspas(IEInterventor) & ","
            SQL = SQL & "IMInterventor = " & aspas(IMInterventor) & ","
            SQL = SQL & "EnderecoInterventor = " & aspas(EnderecoInterventor) & ","
            SQL = SQL & "UFInterventor = " & aspas(UFInterventor) & ","
            SQL = SQL & "Dt_Vencimento = " & aspas(Dt_vencimento) & ","
            SQL = SQL & "Cod_Receita = " & aspas(Cod_Receita) & ","

            ' COD_AJ_APUR_11 is stored in the column COD_AJ_APUR and COD_AJ_APUR_12 in
            ' COD_AJ_APUR_ENTRADA; every other code goes to the column of the same name.
            SQL = SQL & "COD_AJ_APUR = " & aspas(COD_AJ_APUR_11) & ","
            SQL = SQL & "COD_AJ_APUR_ENTRADA = " & aspas(COD_AJ_APUR_12) & ","
            SQL = SQL & "COD_AJ_APUR_13 = " & aspas(COD_AJ_APUR_13) & ","
            SQL = SQL & "COD_AJ_APUR_15 = " & aspas(COD_AJ_APUR_15) & ","
            SQL = SQL & "COD_AJ_APUR_16 = " & aspas(COD_AJ_APUR_16) & ","
            SQL = SQL & "COD_AJ_APUR_17 = " & aspas(COD_AJ_APUR_17) & ","
            SQL = SQL & "COD_AJ_APUR_18 = " & aspas(COD_AJ_APUR_18) & ","
            SQL = SQL & "COD_AJ_APUR_19 = " & aspas(COD_AJ_APUR_19) & ","
            SQL = SQL & "COD_AJ_APUR_20 = " & aspas(COD_AJ_APUR_20) & ","
            SQL = SQL & "COD_AJ_APUR_21 = " & aspas(COD_AJ_APUR_21) & ","
            SQL = SQL & "COD_AJ_APUR_22 = " & aspas(COD_AJ_APUR_22) & ","
            SQL = SQL & "COD_AJ_APUR_23 = " & aspas(COD_AJ_APUR_23) & ","
            SQL = SQL & "COD_AJ_APUR_24 = " & aspas(COD_AJ_APUR_24) & ","
            SQL = SQL & "COD_AJ_APUR_25 = " & aspas(COD_AJ_APUR_25) & ","
            SQL = SQL & "COD_AJ_APUR_26 = " & aspas(COD_AJ_APUR_26) & ","
            SQL = SQL & "COD_AJ_APUR_27 = " & aspas(COD_AJ_APUR_27) & ","
            SQL = SQL & "COD_AJ_APUR_28 = " & aspas(COD_AJ_APUR_28) & ","
            SQL = SQL & "COD_AJ_APUR_29 = " & aspas(COD_AJ_APUR_29) & ","
            SQL = SQL & "COD_AJ_APUR_30 = " & aspas(COD_AJ_APUR_30) & ","
            SQL = SQL & "COD_AJ_APUR_31 = " & aspas(COD_AJ_APUR_31) & ","
            SQL = SQL & "COD_AJ_APUR_32 = " & aspas(COD_AJ_APUR_32) & ","
            SQL = SQL & "COD_AJ_APUR_33 = " & aspas(COD_AJ_APUR_33) & ","
            SQL = SQL & "COD_AJ_APUR_34 = " & aspas(COD_AJ_APUR_34) & ","
            SQL = SQL & "COD_AJ_APUR_35 = " & aspas(COD_AJ_APUR_35) & ","
            SQL = SQL & "COD_AJ_APUR_36 = " & aspas(COD_AJ_APUR_36) & ","
            SQL = SQL & "COD_AJ_APUR_37 = " & aspas(COD_AJ_APUR_37) & ","
            SQL = SQL & "COD_AJ_APUR_38 = " & aspas(COD_AJ_APUR_38) & ","
            SQL = SQL & "COD_AJ_APUR_39 = " & aspas(COD_AJ_APUR_39) & ","
            SQL = SQL & "COD_AJ_APUR_40 = " & aspas(COD_AJ_APUR_40) & ","
            SQL = SQL & "COD_AJ_APUR_41 = " & aspas(COD_AJ_APUR_41) & ","
            SQL = SQL & "COD_AJ_APUR_42 = " & aspas(COD_AJ_APUR_42) & ","
            SQL = SQL & "COD_AJ_APUR_43 = " & aspas(COD_AJ_APUR_43) & ","
            SQL = SQL & "COD_AJ_APUR_44 = " & aspas(COD_AJ_APUR_44) & ","
            SQL = SQL & "COD_AJ_APUR_45 = " & aspas(COD_AJ_APUR_45) & ","
            SQL = SQL & "COD_AJ_APUR_46 = " & aspas(COD_AJ_APUR_46) & ","
            SQL = SQL & "COD_AJ_APUR_47 = " & aspas(COD_AJ_APUR_47) & ","
            SQL = SQL & "COD_AJ_APUR_48 = " & aspas(COD_AJ_APUR_48) & ","
            SQL = SQL & "COD_AJ_APUR_49 = " & aspas(COD_AJ_APUR_49) & ","
            SQL = SQL & "COD_AJ_APUR_50 = " & aspas(COD_AJ_APUR_50) & ","
            SQL = SQL & "VL_PADRAO_DIVERGENCIA = " & SQLDecimal(VL_PADRAO_DIVERGENCIA) & ","
            SQL = SQL & "IncluirSTLivroFiscal = " & aspas(IncluirSTLivroFiscal) & ","
            SQL = SQL & "LimparCod_CTA = " & aspas(LimparCod_CTA) & ","
            SQL = SQL & "ConsiderarComoMatrizFederal = " & aspas(ConsiderarComoMatrizFederal) & ","
            SQL = SQL & "GerarCadastroTipoItemDefault = " & aspas(GerarCadastroTipoItemDefault) & ","
            SQL = SQL & "SATComVisaoXML = " & aspas(SATComVisaoXML) & ","
            SQL = SQL & "DesconsideraRateio = " & aspas(DesconsideraRateio) & ","
            SQL = SQL & "ConsideraBaseComoReceita = " & aspas(ConsideraBaseComoReceita) & ","
            SQL = SQL & "GerarEstornoDevulucaoVendas = " & aspas(GerarEstornoDevulucaoVendas) & ","
            SQL = SQL & "BasePisCofinsXML = " & aspas(BasePisCofinsXML) & ","
            SQL = SQL & "IgnoraRegraImportacao = " & aspas(IgnoraRegraImportacao) & ","
            SQL = SQL & "DateDiffUFEstaduais = " & aspas(DateDiffUFEstaduais) & ","
            SQL = SQL & "DateDiffUFInterEstaduais = " & aspas(DateDiffUFInterEstaduais) & ","
            SQL = SQL & "CodRecM205_08 = " & aspas(CodRecM205_08) & ","
            SQL = SQL & "CodRecM205_12 = " & aspas(CodRecM205_12) & ","
            SQL = SQL & "CodRecM605_08 = " & aspas(CodRecM605_08) & ","
            SQL = SQL & "CodRecM605_12 = " & aspas(CodRecM605_12) & ","
            SQL = SQL & "PresuncaoIRPJComercio = " & SQLDecimal(PresuncaoIRPJComercio) & ","
            SQL = SQL & "PresuncaoIRPJServico = " & SQLDecimal(PresuncaoIRPJServico) & ","
            SQL = SQL & "PresuncaoCSLL = " & SQLDecimal(PresuncaoCSLL) & ","
            SQL = SQL & "COD_CTA = " & aspas(COD_CTA) & ","
            SQL = SQL & "CpfResponsavel = " & aspas(CpfResponsavel) & ","
            SQL = SQL & "NomeResponsavel = " & aspas(NomeResponsavel) & ","
            SQL = SQL & "EMailResponsavel = " & aspas(EMailResponsavel) & ","
            SQL = SQL & "CodigoUsuario = " & aspas(CodigoUsuario) & ","
            SQL = SQL & "CodigoContribuinte = " & aspas(CodigoContribuinte) & ","
            SQL = SQL & "PermiteCalculoInventario = " & aspas(PermiteCalculoInventario) & ","
            SQL = SQL & "CContabilInventario = " & aspas(CContabilInventario) & ","
            SQL = SQL & "RelacionarProdutosNaoCadastrados = " & aspas(RelacionarProdutosNaoCadastrados) & ","
            SQL = SQL & "ImportarNotasBarradasProxDiaUtil = " & aspas(ImportarNotasBarradasProxDiaUtil) & ","

            SQL = SQL & "CreditoOutorgado = " & aspas(IIf(CreditoOutorgado = True, "S", "N")) & ","
            SQL = SQL & "VigenciaInicialCreditoOutorgado = " & SQLDate(VigenciaInicialCreditoOutorgado, "S", "smalldatetime") & ","
            SQL = SQL & "VigenciaFinalCreditoOutorgado = " & SQLDate(VigenciaFinalCreditoOutorgado, "S", "smalldatetime") & ","

            SQL = SQL & "LimiteCredito = " & aspas(IIf(LimiteCredito = True, "S", "N")) & ","
            SQL = SQL & "VigenciaInicialLimiteCredito = " & SQLDate(VigenciaInicialLimiteCredito, "S", "smalldatetime") & ","
            SQL = SQL & "VigenciaFinalLimiteCredito = " & SQLDate(VigenciaFinalLimiteCredito, "S", "smalldatetime") & ","
            SQL = SQL & "IncluirIPISTLivroFiscalRJ = " & aspas(IncluirIPISTLivroFiscalRJ) & ","

            SQL = SQL & "AjusteUnidC220 = " & aspas(AjusteUnidC220) & ","
            SQL = SQL & "RevalidarNotasJaImportadasTSPED = " & aspas(RevalidarNotasJaImportadasTSPED) & ","
            SQL = SQL & "IgnorarZerosEsquerdaCodigoProduto = " & aspas(IgnorarZerosEsquerdaCodigoProduto) & ","

            SQL = SQL & "CIAPCentroCusto = " & aspas(CIAPCentroCusto) & ","
            SQL = SQL & "CIAPDescricaoCusto = " & aspas(CIAPDescricaoCusto) & ","
            SQL = SQL & "LaudoGas55_CodigoProduto = " & aspas(LaudoGas55_CodigoProduto) & ","
            SQL = SQL & "LaudoGas55_ReducaoICMS = " & SQLDecimal(LaudoGas55_ReducaoICMS) & ","
            SQL = SQL & "LaudoGas66_CodigoProduto = " & aspas(LaudoGas66_CodigoProduto) & ","
            SQL = SQL & "LaudoGas66_ReducaoICMS = " & SQLDecimal(LaudoGas66_ReducaoICMS) & ","
            SQL = SQL & "ProdutoInsumoConsumoCreditoICMS = " & aspas(ProdutoInsumoConsumoCreditoICMS) & ","
            ' Usuario and DataHora record the login and the current time as yyyy/MM/dd HH:mm.
            SQL = SQL & "Usuario = " & aspas(MySettingsUsuarioLogin) & ","
            SQL = SQL & "DataHora = " & aspas(Format(Now(), "yyyy/MM/dd HH:mm")) & ","
            SQL = SQL & "COD_AJ_APUR_51 = " & aspas(COD_AJ_APUR_51) & ","
            SQL = SQL & "COD_AJ_APUR_52 = " & aspas(COD_AJ_APUR_52) & ","
            SQL = SQL & "COD_AJ_APUR_53 = " & aspas(COD_AJ_APUR_53) & ","
            SQL = SQL & "COD_AJ_APUR_54 = " & aspas(COD_AJ_APUR_54) & ","
            SQL = SQL & "R1050_IND_AJ_BC = " & aspas(R1050_IND_AJ_BC) & ","
            SQL = SQL & "R1050_IND_APROP = " & aspas(R1050_IND_APROP) & ","
            SQL = SQL & "R1050_NUM_REC = " & aspas(R1050_NUM_REC) & ","
            SQL = SQL & "R1050_INFO_COMPL = " & aspas(R1050_INFO_COMPL) & ","

            SQL = SQL & "DataAberturaCNPJ = " & SQLDate(DataAberturaCNPJ, "S", "date") & ","
            SQL = SQL & "DataBaixaCNPJ = " & SQLDate(DataBaixaCNPJ, "S", "date") & ","
            SQL = SQL & "TipoLeiauteK010 = " & aspas(TipoLeiauteK010) & ","

            SQL = SQL & "NatRendPadraoR4080 = " & aspas(NatRendPadraoR4080) & ","

            ' The log entry is the assignment list built so far, with the SenhaSefaz assignment
            ' and the statement prefix removed. Replace matches case-sensitively, so the texts on
            ' the left must match the built SQL exactly for these removals to happen.
            linha = SQL.Replace(trechoSenhaSefaz, "").
            Replace("update RFDCaixaEntrada set ", "").
            Replace("Update [VERMELHO].[", "").
            Replace("Update [AMARELO].[", "").
            Replace("Update [AZUL].[", "").
            Replace("Update [VERDE].[", "").
            Replace(Identificacao & "].dbo.RFDCaixaEntrada Set", "")

            ' The log entry ends with the login and the user name joined without a separator,
            ' followed by the time of the change.
            linha = linha & "Usuario = " & MySettingsUsuarioLogin & MySettingsNomeUsuario & ","
            linha = linha &
                 "DataAlteracao = " & aspas(Format(Now(), "yyyy/MM/dd HH:mm"))

            ' The new entry is appended to the existing log after a '|', with a null log read as
            ' empty and the old text trimmed. For example, an existing log of 'X' becomes 'X|nome
            ' = ...'.
            SQL = SQL & "LogAlteracao = ltrim(rtrim(isnull(LogAlteracao,''))) + '|' + " & aspas(linha)

            SQL = SQL & " where Identificacao = " & aspas(Identificacao)
            cmd.CommandText = SQL
            ' This runs on DB within objTran; none of these changes become visible until the
            ' commit at the end.
            cmd.ExecuteNonQuery()

            ' GDFELight is a String, so False is stored as the text "False". If the centralizer
            ' row is not found, Val of that text is 0 and Status is left out of the second update.
            GDFELight = False
            ' isnull makes a null GDFELight read as 0, which also keeps Status out of the update.
            SQL = "select GDFELight = isnull(GDFELight,0)"
            SQL = SQL & " from RFDCentralizador with (NOLOCK)"
            SQL = SQL + " where Identificacao = " & aspas(MySettingsIDCentralizador)
            cmd2.CommandText = SQL
            ' The reader runs on cmd2 inside objTran2 and must be closed before cmd2 executes
            ' again, because a connection with an open reader cannot run another command.
            RS = cmd2.ExecuteReader
            If RS.Read = True Then
                GDFELight = RS.Item("GDFELight").ToString.Trim
            End If
            RS.Close()

            ' The second UPDATE copies a subset of the fields to the row of this inbox under the
            ' current centralizer on DB2; no change log is written there.
            SQL = "update RFDCaixaEntrada set "
            SQL = SQL & "Nome       = " & aspas(Nome) & ","
            ' The e-mail is only overwritten here when it is not blank, so a blank value keeps
            ' DB2's current address, while the first update writes it regardless.
            If Email.Trim.Length <> 0 Then
                SQL = SQL & "email      = " & aspas(Email) & ","
            End If
            ' Status is set only for centralizers with a nonzero GDFELight: 'A' when the inbox is
            ' active and 'B' when it is not.
            If Val(GDFELight) <> 0 Then
                If Ativo = True Then
                    SQL = SQL & "Status   = " & aspas("A") & ","
                Else
                    SQL = SQL & "Status   = " & aspas("B") & ","
                End If
            End If
            SQL = SQL & "Endereco   = " & aspas(Endereco) & ","
            SQL = SQL & "Bairro     = " & aspas(Bairro) & ","
            SQL = SQL & "Cidade     = " & aspas(Cidade) & ","
            SQL = SQL & "UF         = " & aspas(UF) & ","
            SQL = SQL & "CEP        = " & aspas(CEP) & ","
            SQL = SQL & "Telefone   = " & aspas(Telefone) & ","
            SQL = SQL & "IE         = " & aspas(IE) & ","
            SQL = SQL & "Contato    = " & aspas(Contato) & ","
            SQL = SQL & "DefaulUsoNFEntrada = " & aspas(DefaulUsoNFEntrada) & ","
            SQL = SQL & "OptanteSimplesNacional = " & aspas(OptanteSimplesNacional) & ","
            SQL = SQL & "RegimeTributario = " & aspas(RegimeTributario) & ","
            SQL = SQL & "codigoacesso = " & aspas(CodigoAcesso) & ","
            SQL = SQL & "GrupoEconomico = " & aspas(GrupoEconomico) & ","
            ' This is the last assignment, so it has no trailing comma before the WHERE clause.
            SQL = SQL & "CNPJInterventor = " & aspas(CNPJInterventor)
            SQL = SQL & " where Centralizador = " & aspas(MySettingsIDCentralizador)
            SQL = SQL & " and Identificacao = " & aspas(Identificacao)
            cmd2.CommandText = SQL
            cmd2.ExecuteNonQuery()

            ' The UF grid is optional. Passing Nothing leaves the existing RFDCaixaEntradaUFSubs
            ' rows untouched; passing a grid deletes them all and inserts one row per filled grid
            ' row.
            If DataGridView2 IsNot Nothing Then
                SQL = "delete RFDCaixaEntradaUFSubs"
                SQL = SQL & " where Identificacao = " & aspas(Identificacao)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
                For i = 0 To DataGridView2.Rows.Count - 1
                    ' The Nothing test must come before ToString. Rows whose UF cell is Nothing or
                    ' blank, such as an empty new-entry row, are skipped.
                    If DataGridView2("UF", i).Value IsNot Nothing Then
                        If DataGridView2.Rows(i).Cells("UF").Value.ToString.Trim <> "" Then
                            SQL = "insert into RFDCaixaEntradaUFSubs ("
                            SQL = SQL & "Identificacao,"
                            SQL = SQL & "UF,"
                            SQL = SQL & "inscricaorg,"
                            SQL = SQL & "VigenciaInicial,"
                            SQL = SQL & "VigenciaFinal"
                            SQL = SQL & ") values ("

                            SQL = SQL & aspas(Identificacao) & ","
                            SQL = SQL & aspas(DataGridView2.Rows(i).Cells("UF").Value.ToString.Trim) & ","
                            ' The other cells are read without a Nothing check, so a row that has
                            ' a UF but a Nothing in one of these cells raises an exception, which
                            ' rolls back both transactions.
                            SQL = SQL & aspas(DataGridView2.Rows(i).Cells("inscricaorg").Value.ToString.Trim) & ","
                            ' The validity dates are passed to SQLDate as trimmed text with the
                            ' "DATE" type.
                            SQL = SQL & SQLDate(DataGridView2.Rows(i).Cells("VigenciaInicial").Value.ToString.Trim, "S", "DATE") & ","
                            SQL = SQL & SQLDate(DataGridView2.Rows(i).Cells("VigenciaFinal").Value.ToString.Trim, "S", "DATE") & ")"

                            cmd.CommandText = SQL
                            cmd.ExecuteNonQuery()
                        End If
                    End If
                Next
            End If

            ' objTran is cleared right after its commit so that, if the second commit fails, the
            ' Catch block does not try to roll back a transaction that is already committed. The
            ' two commits are separate steps, so such a failure leaves DB's changes saved while
            ' DB2's are rolled back.
            objTran.Commit()
            objTran = Nothing
            objTran2.Commit()
            ' The connections are closed here on success; the Finally block closes them again only
            ' if they are still open.
            If DB.State = ConnectionState.Open Then DB.Close()
            If DB2.State = ConnectionState.Open Then DB2.Close()

        Catch myerror As OleDbException
            Dim msg As String
            msg = myerror.Message
            ' On a database error, whatever is still pending is rolled back and the message is
            ' shown with a prefix; Exit Function returns False, and the Finally block still runs.
            If objTran IsNot Nothing Then objTran.Rollback()
            If objTran2 IsNot Nothing Then objTran2.Rollback()
            MsgBox("Aviso do Banco de Dados: " & msg, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch ex As Exception
            Dim msg As String
            msg = ex.Message
            ' Other errors take the same path, but the message is shown without the prefix.
            If objTran IsNot Nothing Then objTran.Rollback()
            If objTran2 IsNot Nothing Then objTran2.Rollback()
            MsgBox(msg, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            ' RS is left open when an error occurs between reading and closing it, so it is closed
            ' here before the connections are.
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
            If DB2.State = ConnectionState.Open Then DB2.Close()
        End Try
        ' This line is reached only after both commits, with no early exit and no exception along
        ' the way.
        AlterarRegistro = True
    End Function


End Class

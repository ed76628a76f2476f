' Loads one row of the TORROREXCaixaEntrada table, found by the current Identificacao, into the
' members of this partial class. Most columns become trimmed strings, "S" columns become Booleans
' and a few numeric columns become numbers. SelectRegistro uses the class's shared DB connection,
' cmd command, RS reader and SQL string. It opens the connection only when it is closed, and on
' every exit it clears the command's parameters and closes the connection if open. On failure it
' shows a message box and returns False, or, in ModoSilencioso, throws a new Exception.
Imports System.Data.OleDb
Imports RalvaNia

Partial Public Class CaixaEntrada

#Region " DB "

    ''' <summary>
    ''' Returns True only after the row was found and every listed column was read. With
    ''' ModoSilencioso off, errors reach the caller only as a False result plus a message box, so
    ''' callers must check the return value. Members are assigned one after another, so a failure
    ''' partway through leaves the earlier members already holding the new row's values.
    ''' </summary>
    Public Function SelectRegistro() As Boolean

        Dim I As Integer

        ' Default result for every early exit: both Catch blocks leave with Exit Function, so the
        ' function returns False unless silent mode rethrows.
        SelectRegistro = False

        Try

            ' Opens only when the state is Closed and leaves any other state as it is. The Finally
            ' block closes the connection again, so a connection found Open at the end does not
            ' stay open after the call.
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The (nolock) table hint lets the server read without taking shared locks, so the row
            ' may include changes another session has not yet committed. Selecting every column
            ' also feeds the column-name list built at the end of this method.
            SQL = "select * from TORROREXCaixaEntrada (nolock)"
            ' OleDb binds parameters by position, not by name, so this single ? receives the first
            ' parameter added to cmd, whatever name that parameter is given.
            SQL = SQL & " where Identificacao = ?"

            ' cmd is shared with other code in the class. Clearing it first stops leftover
            ' parameters from an earlier command from taking the ? position ahead of
            ' Identificacao.
            cmd.Parameters.Clear()
            ' Me.Identificacao is the lookup key and must be set before the call. A value that
            ' matches no row leads to the not-found exception below, with no member changed.
            cmd.Parameters.AddWithValue("@Identificacao", Me.Identificacao)
            cmd.CommandText = SQL
            ' The reader stays open until RS.Close further down, and no column can be read until
            ' Read has returned True.
            RS = cmd.ExecuteReader

            ' Only the first matching row is used, and any further matches are ignored. If there
            ' is no row, this message goes to the general Catch, which shows it or rethrows it.
            If Not RS.Read Then Throw New Exception("Registro Não Mais Localizado Na Base de Dados")

            ' Each string column is read through ToString, which turns a database NULL (DBNull)
            ' into an empty string, then trimmed, so a NULL loads as "". Identificacao itself is
            ' overwritten with the stored, trimmed key. Naming a column the table lacks raises
            ' IndexOutOfRangeException, which the general Catch turns into a message and a False
            ' result.
            Identificacao = RS.Item("Identificacao").ToString.Trim
            Nome = RS.Item("Nome").ToString.Trim
            obs = RS.Item("Obs").ToString.Trim
            Email = RS.Item("Email").ToString.Trim
            Endereco = RS.Item("Endereco").ToString.Trim
            Bairro = RS.Item("Bairro").ToString.Trim
            Nro = RS.Item("Nro").ToString.Trim
            Complemento = RS.Item("Complemento").ToString.Trim
            IE = RS.Item("IE").ToString.Trim
            CNAE = RS.Item("CNAE").ToString.Trim
            CodigoCidade = RS.Item("CodigoCidade").ToString.Trim
            Cidade = RS.Item("Cidade").ToString.Trim
            UF = RS.Item("UF").ToString.Trim
            CEP = RS.Item("CEP").ToString.Trim
            Telefone = RS.Item("Telefone").ToString.Trim
            Contato = RS.Item("Contato").ToString.Trim
            DataAberturaCNPJ = RS.Item("DataAberturaCNPJ").ToString.Trim
            DataBaixaCNPJ = RS.Item("DataBaixaCNPJ").ToString.Trim
            NomeRegraConversaoICMS = RS.Item("NomeRegraConversaoICMS").ToString.Trim
            NomeRegraConversaoIPI = RS.Item("NomeRegraConversaoIPI").ToString.Trim
            NomeRegraConversaoPISCOFINS = RS.Item("NomeRegraConversaoPISCOFINS").ToString.Trim
            RegraConversaoCadProdutos = RS.Item("RegraConversaoCadProdutos").ToString.Trim
            RegraConversaoCadProdutosSaida = RS.Item("RegraConversaoCadProdutosSaida").ToString.Trim
            AssumirZerosPLU = RS.Item("AssumirZerosPLU").ToString.Trim
            ' Val reads only a period as the decimal separator and stops at the first character it
            ' cannot parse, so the comma is swapped first. For example, "1,65" becomes "1.65", Val
            ' gives 1.65, and Format writes four decimals using the current culture's separator. A
            ' blank or NULL value gives Val 0, and so zero with four decimals.
            AliqPISDefault = Format(Val(RS.Item("AliqPISDefault").ToString.Trim.Replace(",", ".")), "#0.0000")
            AliqCOFINSDefault = Format(Val(RS.Item("AliqCOFINSDefault").ToString.Trim.Replace(",", ".")), "#0.0000")
            ' Reads the same CodigoCidade column as the CodigoCidade member above, so both members
            ' start with the same value.
            CodigoCidadeCaixaEntrada = RS.Item("CodigoCidade").ToString.Trim
            COD_CTA = RS.Item("COD_CTA").ToString.Trim
            ' Flags are compared with "S" exactly, without trimming or case folding. "S" gives
            ' True, while "N", "s", " S", an empty string or NULL all give False. IIf evaluates
            ' both branches, which is harmless here because both are constants.
            ECF = IIf(RS.Item("ECF").ToString = "S", True, False)
            NFVC = IIf(RS.Item("NFVC").ToString = "S", True, False)
            NF1 = IIf(RS.Item("NF1").ToString = "S", True, False)
            NFE = IIf(RS.Item("NFE").ToString = "S", True, False)
            BAK = IIf(RS.Item("BAK").ToString = "S", True, False)
            TORROREXWeb = IIf(RS.Item("TORROREXWeb").ToString = "S", True, False)
            Notificacao = IIf(RS.Item("Notificacao").ToString = "S", True, False)
            BlocoP = IIf(RS.Item("BlocoP").ToString = "S", True, False)
            ' A blank or NULL value defaults to "N", and any other value is kept as trimmed text
            ' rather than turned into a Boolean. Because IIf evaluates both branches, the column
            ' is read twice.
            CriterioPeriodoCalculoBlocoG = IIf(RS.Item("CriterioPeriodoCalculoBlocoG").ToString.Trim.Length = 0, "N", RS.Item("CriterioPeriodoCalculoBlocoG").ToString.Trim)
            ' The member names differ from the column names VigenciaInicioCIAP and
            ' VigenciaFimCIAP. The dates stay as text, with no date conversion, so a NULL becomes
            ' "".
            VigenciaCIAPDe = RS.Item("VigenciaInicioCIAP").ToString.Trim
            VigenciaCIAPAte = RS.Item("VigenciaFimCIAP").ToString.Trim
            ' Same rule as CriterioPeriodoCalculoBlocoG: blank or NULL becomes "N", and anything
            ' else is kept trimmed.
            FlagAjustePerdaMesPosterior = IIf(RS.Item("FlagAjustePerdaMesPosterior").ToString.Trim.Length = 0, "N", RS.Item("FlagAjustePerdaMesPosterior").ToString.Trim)
            COD_ATIV_ECON = RS.Item("COD_ATIV_ECON").ToString.Trim
            CodigoGenericoNFServico = RS.Item("CodigoGenericoNFServico").ToString.Trim
            CodigoGenericoNFServicoContratado = RS.Item("CodigoGenericoNFServicoContratado").ToString.Trim
            CodigoGenericoCTEOS = RS.Item("CodigoGenericoCTEOS").ToString.Trim
            FlagCod9999 = IIf(RS.Item("FlagCod9999").ToString = "S", True, False)
            ObrigatorioProdutoValidacao = IIf(RS.Item("ObrigatorioProdutoValidacao").ToString = "S", True, False)
            ImportarAutomaticoNoErroValidacao = IIf(RS.Item("ImportarAutomaticoNoErroValidacao").ToString = "S", True, False)
            Manifestacao = IIf(RS.Item("Manifestacao").ToString = "S", True, False)
            ObrigatorioDigitarDataApuracao = IIf(RS.Item("ObrigatorioDigitarDataApuracao").ToString = "S", True, False)
            ' Kept as trimmed text, not converted with the "S" test like the flags around it, so
            ' callers compare it as a string.
            VinculaManifestacaoValidacao = RS.Item("VinculaManifestacaoValidacao").ToString.Trim
            ObrigatorioValidarDuplicata = IIf(RS.Item("ObrigatorioValidarDuplicata").ToString = "S", True, False)
            RelacionarProdutosNaoCadastrados = IIf(RS.Item("RelacionarProdutosNaoCadastrados").ToString = "S", True, False)
            ImportarNotasBarradasProxDiaUtil = IIf(RS.Item("ImportarNotasBarradasProxDiaUtil").ToString = "S", True, False)
            BloqueiaSemGNRE = IIf(RS.Item("BloqueiaSemGNRE").ToString = "S", True, False)
            BloqueiaSemReferenciada = IIf(RS.Item("BloqueiaSemReferenciada").ToString = "S", True, False)
            BloqueiaProdutorRural = IIf(RS.Item("BloqueiaProdutorRural").ToString = "S", True, False)
            RegimeBenefEspICMS = IIf(RS.Item("RegimeBenefEspICMS").ToString = "S", True, False)
            IntervencaoCSTProduto = IIf(RS.Item("IntervencaoCSTProduto").ToString = "S", True, False)
            RegraCestaBasicaRJ = IIf(RS.Item("RegraCestaBasicaRJ").ToString = "S", True, False)
            GeraCreditoCombustivel = IIf(RS.Item("GeraCreditoCombustivel").ToString = "S", True, False)
            CentralizaValores = IIf(RS.Item("CentralizaValores").ToString = "S", True, False)
            ApuracaoCentralizada = IIf(RS.Item("ApuracaoCentralizada").ToString = "S", True, False)
            ' The NSU values are not trimmed, unlike most string columns, so any padding stored in
            ' the column is kept.
            UltNSURec = RS.Item("UltNSURec").ToString
            UltNSURecCTE = RS.Item("UltNSURecCTE").ToString
            IgnorarSPEDSefaz = IIf(RS.Item("IgnorarSPEDSefaz").ToString = "S", True, False)
            IgnoraLMC = IIf(RS.Item("IgnoraLMC").ToString = "S", True, False)
            ConsiderarIPInoPISCOFINS = IIf(RS.Item("ConsiderarIPInoPISCOFINS").ToString = "S", True, False)
            LiminarEnergia = IIf(RS.Item("LiminarEnergia").ToString = "S", True, False)
            flagGeraNCM_Branco_TipoItemUsoConsumo = IIf(RS.Item("flagGeraNCM_Branco_TipoItemUsoConsumo").ToString = "S", True, False)
            IntervencaoFatorConversaoXML = IIf(RS.Item("IntervencaoFatorConversaoXML").ToString = "S", True, False)
            IntervencaoCFOPTipoItem = IIf(RS.Item("IntervencaoCFOPTipoItem").ToString = "S", True, False)
            IntervencaoCFOPTipoItemSaida = IIf(RS.Item("IntervencaoCFOPTipoItemSaida").ToString = "S", True, False)
            IntervencaoValorContabilDiferente = IIf(RS.Item("IntervencaoValorContabilDiferente").ToString = "S", True, False)
            IntervencaoAtividadeEmBranco = IIf(RS.Item("IntervencaoAtividadeEmBranco").ToString = "S", True, False)
            IntervencaoIEParticipanteDivergeIEXML = IIf(RS.Item("IntervencaoIEParticipanteDivergeIEXML").ToString = "S", True, False)
            IntervencaoTamanhoIEParticipanteDivergenteUF = IIf(RS.Item("IntervencaoTamanhoIEParticipanteDivergenteUF").ToString = "S", True, False)
            Assumir70_PisCofins_ProdutorRural = IIf(RS.Item("Assumir70_PisCofins_ProdutorRural").ToString = "S", True, False)
            AssumirCNPJPLU = IIf(RS.Item("AssumirCNPJPLU").ToString = "S", True, False)

            NaoAplicarMateriaPrima0002 = IIf(RS.Item("NaoAplicarMateriaPrima0002").ToString = "S", True, False)
            RelacionarProdutoPeloEAN = IIf(RS.Item("RelacionarProdutoPeloEAN").ToString = "S", True, False)

            IntervensaoEmissaoPropriaICMS = IIf(RS.Item("IntervensaoEmissaoPropriaICMS").ToString = "S", True, False)
            IntervensaoEmissaoPropriaPISCOFINS = IIf(RS.Item("IntervensaoEmissaoPropriaPISCOFINS").ToString = "S", True, False)
            RegimeEspecialICMS = IIf(RS.Item("RegimeEspecialICMS").ToString = "S", True, False)
            RegimeEspecialICMSDePara = IIf(RS.Item("RegimeEspecialICMSDePara").ToString = "S", True, False)

            RegimeEspecialICMS2 = IIf(RS.Item("RegimeEspecialICMS2").ToString = "S", True, False)
            DataRegimeEspecialICMS2 = RS.Item("DataRegimeEspecialICMS2").ToString.Trim
            Ativo = IIf(RS.Item("Ativo").ToString = "S", True, False)
            CodigoAcesso = RS.Item("CodigoAcesso").ToString.Trim
            TipoArmazenagemECF = RS.Item("TipoArmazenagemECF").ToString.Trim
            UsuarioSefaz = RS.Item("UsuarioSefaz").ToString.Trim
            SenhaSefaz = RS.Item("SenhaSefaz").ToString.Trim
            CategoriaUsuarioSefaz = RS.Item("CategoriaUsuarioSefaz").ToString.Trim
            ChaveConsultaSATSefaz = RS.Item("ChaveConsultaSATSefaz").ToString.Trim
            CodigoServicoISS = RS.Item("CodigoServicoISS").ToString.Trim
            InscricaoMunicipal = RS.Item("InscricaoMunicipal").ToString.Trim
            SerieRPS = RS.Item("SerieRPS").ToString.Trim
            CFOPIsentasTrib = RS.Item("CFOPIsentasTrib").ToString.Trim
            CFOPSubs = RS.Item("CFOPSubs").ToString.Trim
            ' Val returns 0 for a blank or NULL column and stops at the first character it cannot
            ' parse. For example, "30" gives 30, and "30d" also gives 30.
            LimiteDiasManifestValidEstadual = Val(RS.Item("LimiteDiasManifestValidEstadual").ToString.Trim)
            LimiteDiasManifestValidInterEstadual = Val(RS.Item("LimiteDiasManifestValidInterEstadual").ToString.Trim)
            DiasManifestNRealizadaEstadual = Val(RS.Item("DiasManifestNRealizadaEstadual").ToString.Trim)
            DiasManifestNRealizadaInterEstadual = Val(RS.Item("DiasManifestNRealizadaInterEstadual").ToString.Trim)
            GrupoEconomico = RS.Item("GrupoEconomico").ToString.Trim
            CaixaEntradaBaseRelacionaProduto = RS.Item("CaixaEntradaBaseRelacionaProduto").ToString.Trim
            ' Reads the same column as the line above into a second member. After the first member
            ' is changed elsewhere, this one still holds the value loaded here.
            CaixaEntradaBaseRelacionaProdutoOld = RS.Item("CaixaEntradaBaseRelacionaProduto").ToString.Trim
            LogAlteracao = RS.Item("LogAlteracao").ToString.Trim
            CertificadoSubject = RS.Item("CertificadoSubject").ToString.Trim
            CertificadoSerial = RS.Item("CertificadoSerial").ToString.Trim
            Suframa = RS.Item("Suframa").ToString.Trim
            ' These regime and profile columns are loaded as trimmed text, with no "S" test, so
            ' their stored codes reach callers unchanged.
            OptanteSimplesNacional = RS.Item("OptanteSimplesNacional").ToString.Trim
            RegimeTributario = RS.Item("RegimeTributario").ToString.Trim
            Perfil = RS.Item("Perfil").ToString.Trim
            IndAtiv = RS.Item("IndAtiv").ToString.Trim
            CLAS_ESTAB_IND = RS.Item("CLAS_ESTAB_IND").ToString.Trim
            IndAtivSPEDFederal = RS.Item("IndAtivSPEDFederal").ToString.Trim
            IndAtivAnexo = RS.Item("IndAtivAnexo").ToString.Trim
            SeparaDAS = RS.Item("SeparaDAS").ToString.Trim
            FatorR = RS.Item("FatorR").ToString.Trim
            CPFResponsavelSimplesNacional = RS.Item("CPFResponsavelSimplesNacional").ToString.Trim
            CodigoAcessoSimplesNacional = RS.Item("CodigoAcessoSimplesNacional").ToString.Trim
            CodIncTrib = RS.Item("CodIncTrib").ToString.Trim
            IndAproCred = RS.Item("IndAproCred").ToString.Trim
            CodTipoCont = RS.Item("CodTipoCont").ToString.Trim
            CodContribuicao = RS.Item("CodContribuicao").ToString.Trim
            DefaulUsoNFEntrada = RS.Item("DefaulUsoNFEntrada").ToString.Trim()
            CNPJInterventor = RS.Item("CNPJInterventor").ToString.Trim()
            NomeInterventor = RS.Item("NomeInterventor").ToString.Trim()
            IEInterventor = RS.Item("IEInterventor").ToString.Trim()
            IMInterventor = RS.Item("IMInterventor").ToString.Trim()
            EnderecoInterventor = RS.Item("EnderecoInterventor").ToString.Trim()
            UFInterventor = RS.Item("UFInterventor").ToString.Trim()
            Dt_vencimento = RS.Item("Dt_vencimento").ToString.Trim()
            Cod_Receita = RS.Item("Cod_Receita").ToString.Trim()
            ' COD_AJ_APUR_11 and COD_AJ_APUR_12 read the columns COD_AJ_APUR and
            ' COD_AJ_APUR_ENTRADA. From 13 upward each member reads the column of its own name,
            ' and no member for 14 is read here.
            COD_AJ_APUR_11 = RS.Item("COD_AJ_APUR").ToString.Trim
            COD_AJ_APUR_12 = RS.Item("COD_AJ_APUR_ENTRADA").ToString.Trim
            COD_AJ_APUR_13 = RS.Item("COD_AJ_APUR_13").ToString.Trim
            COD_AJ_APUR_15 = RS.Item("COD_AJ_APUR_15").ToString.Trim
            COD_AJ_APUR_16 = RS.Item("COD_AJ_APUR_16").ToString.Trim
            COD_AJ_APUR_17 = RS.Item("COD_AJ_APUR_17").ToString.Trim
            COD_AJ_APUR_18 = RS.Item("COD_AJ_APUR_18").ToString.Trim
            COD_AJ_APUR_19 = RS.Item("COD_AJ_APUR_19").ToString.Trim
            COD_AJ_APUR_20 = RS.Item("COD_AJ_APUR_20").ToString.Trim
            COD_AJ_APUR_21 = RS.Item("COD_AJ_APUR_21").ToString.Trim
            COD_AJ_APUR_22 = RS.Item("COD_AJ_APUR_22").ToString.Trim
            COD_AJ_APUR_23 = RS.Item("COD_AJ_APUR_23").ToString.Trim
            COD_AJ_APUR_24 = RS.Item("COD_AJ_APUR_24").ToString.Trim
            COD_AJ_APUR_25 = RS.Item("COD_AJ_APUR_25").ToString.Trim
            COD_AJ_APUR_26 = RS.Item("COD_AJ_APUR_26").ToString.Trim
            COD_AJ_APUR_27 = RS.Item("COD_AJ_APUR_27").ToString.Trim
            COD_AJ_APUR_28 = RS.Item("COD_AJ_APUR_28").ToString.Trim
            COD_AJ_APUR_29 = RS.Item("COD_AJ_APUR_29").ToString.Trim
            COD_AJ_APUR_30 = RS.Item("COD_AJ_APUR_30").ToString.Trim
            COD_AJ_APUR_31 = RS.Item("COD_AJ_APUR_31").ToString.Trim
            COD_AJ_APUR_32 = RS.Item("COD_AJ_APUR_32").ToString.Trim
            COD_AJ_APUR_33 = RS.Item("COD_AJ_APUR_33").ToString.Trim
            COD_AJ_APUR_34 = RS.Item("COD_AJ_APUR_34").ToString.Trim
            COD_AJ_APUR_35 = RS.Item("COD_AJ_APUR_35").ToString.Trim
            COD_AJ_APUR_36 = RS.Item("COD_AJ_APUR_36").ToString.Trim
            COD_AJ_APUR_37 = RS.Item("COD_AJ_APUR_37").ToString.Trim
            COD_AJ_APUR_38 = RS.Item("COD_AJ_APUR_38").ToString.Trim
            COD_AJ_APUR_39 = RS.Item("COD_AJ_APUR_39").ToString.Trim
            COD_AJ_APUR_40 = RS.Item("COD_AJ_APUR_40").ToString.Trim
            COD_AJ_APUR_41 = RS.Item("COD_AJ_APUR_41").ToString.Trim
            COD_AJ_APUR_42 = RS.Item("COD_AJ_APUR_42").ToString.Trim
            COD_AJ_APUR_43 = RS.Item("COD_AJ_APUR_43").ToString.Trim
            COD_AJ_APUR_44 = RS.Item("COD_AJ_APUR_44").ToString.Trim
            COD_AJ_APUR_45 = RS.Item("COD_AJ_APUR_45").ToString.Trim
            COD_AJ_APUR_46 = RS.Item("COD_AJ_APUR_46").ToString.Trim
            COD_AJ_APUR_47 = RS.Item("COD_AJ_APUR_47").ToString.Trim
            COD_AJ_APUR_48 = RS.Item("COD_AJ_APUR_48").ToString.Trim
            COD_AJ_APUR_49 = RS.Item("COD_AJ_APUR_49").ToString.Trim
            COD_AJ_APUR_50 = RS.Item("COD_AJ_APUR_50").ToString.Trim
            VL_PADRAO_DIVERGENCIA = RS.Item("VL_PADRAO_DIVERGENCIA").ToString.Trim

            ' These options are read as trimmed text, not converted to Boolean like the IIf flags,
            ' so NULL gives "" and callers test them as strings.
            IncluirSTLivroFiscal = RS.Item("IncluirSTLivroFiscal").ToString.Trim
            DeduzirICMSdePisConfinsNFESaidas = RS.Item("DeduzirICMSdePisConfinsNFESaidas").ToString.Trim
            DeduzirICMSdePisConfinsSATNFC = RS.Item("DeduzirICMSdePisConfinsSATNFC").ToString.Trim
            DeduzirICMSdePisConfinsECF = RS.Item("DeduzirICMSdePisConfinsECF").ToString.Trim
            DeduzirICMSdePisConfinsNFEEntradas = RS.Item("DeduzirICMSdePisConfinsNFEEntradas").ToString.Trim
            DeduzirICMSdePisConfinsDevolucoesSaidas = RS.Item("DeduzirICMSdePisConfinsDevolucoesSaidas").ToString.Trim
            DeduzirICMSdePisConfinsDevolucoesEntradas = RS.Item("DeduzirICMSdePisConfinsDevolucoesEntradas").ToString.Trim
            DeduzirICMSdePisConfinsCTESaidas = RS.Item("DeduzirICMSdePisConfinsCTESaidas").ToString.Trim
            ' The Saidas vigencia members read the unsuffixed columns
            ' DeduzirICMSdePisConfins_VigenciaInicial and _VigenciaFinal, while the Entradas
            ' members read the columns that carry the Entradas suffix.
            DeduzirICMSdePisConfins_VigenciaInicialSaidas = RS.Item("DeduzirICMSdePisConfins_VigenciaInicial").ToString.Trim
            DeduzirICMSdePisConfins_VigenciaFinalSaidas = RS.Item("DeduzirICMSdePisConfins_VigenciaFinal").ToString.Trim
            DeduzirICMSdePisConfins_VigenciaInicialEntradas = RS.Item("DeduzirICMSdePisConfins_VigenciaInicialEntradas").ToString.Trim
            DeduzirICMSdePisConfins_VigenciaFinalEntradas = RS.Item("DeduzirICMSdePisConfins_VigenciaFinalEntradas").ToString.Trim
            ExclusaoICMSEntradasXML = RS.Item("ExclusaoICMSEntradasXML").ToString.Trim
            LimparCod_CTA = RS.Item("LimparCod_CTA").ToString.Trim
            ConsiderarComoMatrizFederal = RS.Item("ConsiderarComoMatrizFederal").ToString.Trim
            GerarCadastroTipoItemDefault = RS.Item("GerarCadastroTipoItemDefault").ToString.Trim
            SATComVisaoXML = RS.Item("SATComVisaoXML").ToString.Trim
            DesconsideraRateio = RS.Item("DesconsideraRateio").ToString.Trim
            ConsideraBaseComoReceita = RS.Item("ConsideraBaseComoReceita").ToString.Trim
            GerarEstornoDevulucaoVendas = RS.Item("GerarEstornoDevulucaoVendas").ToString.Trim
            BasePisCofinsXML = RS.Item("BasePisCofinsXML").ToString.Trim
            IgnoraRegraImportacao = RS.Item("IgnoraRegraImportacao").ToString.Trim

            ' Kept as trimmed text. Any numeric use of these values is left to the code that reads
            ' the members.
            DateDiffUFEstaduais = RS.Item("DateDiffUFEstaduais").ToString.Trim
            DateDiffUFInterEstaduais = RS.Item("DateDiffUFInterEstaduais").ToString.Trim

            ' Each block below loads four fields for one tax total: debit account, credit account,
            ' Historico and ComplementoHistoricoPadrao. All four are trimmed text, and their
            ' column names match the member names.
            ContaContabilDebitoICMSTotalCreditos = RS.Item("ContaContabilDebitoICMSTotalCreditos").ToString.Trim
            ContaContabilCreditoICMSTotalCreditos = RS.Item("ContaContabilCreditoICMSTotalCreditos").ToString.Trim
            HistoricoICMSTotalCreditos = RS.Item("HistoricoICMSTotalCreditos").ToString.Trim
            ComplementoHistoricoPadraoICMSTotalCreditos = RS.Item("ComplementoHistoricoPadraoICMSTotalCreditos").ToString.Trim

            ContaContabilDebitoICMSTotalDebitos = RS.Item("ContaContabilDebitoICMSTotalDebitos").ToString.Trim
            ContaContabilCreditoICMSTotalDebitos = RS.Item("ContaContabilCreditoICMSTotalDebitos").ToString.Trim
            HistoricoICMSTotalDebitos = RS.Item("HistoricoICMSTotalDebitos").ToString.Trim
            ComplementoHistoricoPadraoICMSTotalDebitos = RS.Item("ComplementoHistoricoPadraoICMSTotalDebitos").ToString.Trim

            ContaContabilDebitoICMSTotalRecolher = RS.Item("ContaContabilDebitoICMSTotalRecolher").ToString.Trim
            ContaContabilCreditoICMSTotalRecolher = RS.Item("ContaContabilCreditoICMSTotalRecolher").ToString.Trim
            HistoricoICMSTotalRecolher = RS.Item("HistoricoICMSTotalRecolher").ToString.Trim
            ComplementoHistoricoPadraoICMSTotalRecolher = RS.Item("ComplementoHistoricoPadraoICMSTotalRecolher").ToString.Trim

            ContaContabilDebitoICMSTotalCompensar = RS.Item("ContaContabilDebitoICMSTotalCompensar").ToString.Trim
            ContaContabilCreditoICMSTotalCompensar = RS.Item("ContaContabilCreditoICMSTotalCompensar").ToString.Trim
            HistoricoICMSTotalCompensar = RS.Item("HistoricoICMSTotalCompensar").ToString.Trim
            ComplementoHistoricoPadraoICMSTotalCompensar = RS.Item("ComplementoHistoricoPadraoICMSTotalCompensar").ToString.Trim

            ContaContabilDebitoICMSF100 = RS.Item("ContaContabilDebitoICMSF100").ToString.Trim
            ContaContabilCreditoICMSF100 = RS.Item("ContaContabilCreditoICMSF100").ToString.Trim
            HistoricoICMSF100 = RS.Item("HistoricoICMSF100").ToString.Trim
            ComplementoHistoricoPadraoICMSF100 = RS.Item("ComplementoHistoricoPadraoICMSF100").ToString.Trim

            ContaContabilDebitoIPITotalCreditos = RS.Item("ContaContabilDebitoIPITotalCreditos").ToString.Trim
            ContaContabilCreditoIPITotalCreditos = RS.Item("ContaContabilCreditoIPITotalCreditos").ToString.Trim
            HistoricoIPITotalCreditos = RS.Item("HistoricoIPITotalCreditos").ToString.Trim
            ComplementoHistoricoPadraoIPITotalCreditos = RS.Item("ComplementoHistoricoPadraoIPITotalCreditos").ToString.Trim

            ContaContabilDebitoIPITotalDebitos = RS.Item("ContaContabilDebitoIPITotalDebitos").ToString.Trim
            ContaContabilCreditoIPITotalDebitos = RS.Item("ContaContabilCreditoIPITotalDebitos").ToString.Trim
            HistoricoIPITotalDebitos = RS.Item("HistoricoIPITotalDebitos").ToString.Trim
            ComplementoHistoricoPadraoIPITotalDebitos = RS.Item("ComplementoHistoricoPadraoIPITotalDebitos").ToString.Trim

            ContaContabilDebitoIPITotalRecolher = RS.Item("ContaContabilDebitoIPITotalRecolher").ToString.Trim
            ContaContabilCreditoIPITotalRecolher = RS.Item("ContaContabilCreditoIPITotalRecolher").ToString.Trim
            HistoricoIPITotalRecolher = RS.Item("HistoricoIPITotalRecolher").ToString.Trim
            ComplementoHistoricoPadraoIPITotalRecolher = RS.Item("ComplementoHistoricoPadraoIPITotalRecolher").ToString.Trim

            ContaContabilDebitoIPITotalCompensar = RS.Item("ContaContabilDebitoIPITotalCompensar").ToString.Trim
            ContaContabilCreditoIPITotalCompensar = RS.Item("ContaContabilCreditoIPITotalCompensar").ToString.Trim
            HistoricoIPITotalCompensar = RS.Item("HistoricoIPITotalCompensar").ToString.Trim
            ComplementoHistoricoPadraoIPITotalCompensar = RS.Item("ComplementoHistoricoPadraoIPITotalCompensar").ToString.Trim

            ContaContabilDebitoICMSSTTotalCreditos = RS.Item("ContaContabilDebitoICMSSTTotalCreditos").ToString.Trim
            ContaContabilCreditoICMSSTTotalCreditos = RS.Item("ContaContabilCreditoICMSSTTotalCreditos").ToString.Trim
            HistoricoICMSSTTotalCreditos = RS.Item("HistoricoICMSSTTotalCreditos").ToString.Trim
            ComplementoHistoricoPadraoICMSSTTotalCreditos = RS.Item("ComplementoHistoricoPadraoICMSSTTotalCreditos").ToString.Trim

            ContaContabilDebitoICMSSTTotalDebitos = RS.Item("ContaContabilDebitoICMSSTTotalDebitos").ToString.Trim
            ContaContabilCreditoICMSSTTotalDebitos = RS.Item("ContaContabilCreditoICMSSTTotalDebitos").ToString.Trim
            HistoricoICMSSTTotalDebitos = RS.Item("HistoricoICMSSTTotalDebitos").ToString.Trim
            ComplementoHistoricoPadraoICMSSTTotalDebitos = RS.Item("ComplementoHistoricoPadraoICMSSTTotalDebitos").ToString.Trim

            ContaContabilDebitoICMSSTTotalRecolher = RS.Item("ContaContabilDebitoICMSSTTotalRecolher").ToString.Trim
            ContaContabilCreditoICMSSTTotalRecolher = RS.Item("ContaContabilCreditoICMSSTTotalRecolher").ToString.Trim
            HistoricoICMSSTTotalRecolher = RS.Item("HistoricoICMSSTTotalRecolher").ToString.Trim
            ComplementoHistoricoPadraoICMSSTTotalRecolher = RS.Item("ComplementoHistoricoPadraoICMSSTTotalRecolher").ToString.Trim

            ContaContabilDebitoICMSSTTotalCompensar = RS.Item("ContaContabilDebitoICMSSTTotalCompensar").ToString.Trim
            ContaContabilCreditoICMSSTTotalCompensar = RS.Item("ContaContabilCreditoICMSSTTotalCompensar").ToString.Trim
            HistoricoICMSSTTotalCompensar = RS.Item("HistoricoICMSSTTotalCompensar").ToString.Trim
            ComplementoHistoricoPadraoICMSSTTotalCompensar = RS.Item("ComplementoHistoricoPadraoICMSSTTotalCompensar").ToString.Trim

            ' In the PIS and COFINS blocks the history members are named HistoricoCredito... and
            ' the complement members ComplementoHistorico..., each read from the column of the
            ' same name.
            ContaContabilDebitoPISCredDescApurPer = RS.Item("ContaContabilDebitoPISCredDescApurPer").ToString.Trim
            ContaContabilCreditoPISCredDescApurPer = RS.Item("ContaContabilCreditoPISCredDescApurPer").ToString.Trim
            HistoricoCreditoPISCredDescApurPer = RS.Item("HistoricoCreditoPISCredDescApurPer").ToString.Trim
            ComplementoHistoricoPISCredDescApurPer = RS.Item("ComplementoHistoricoPISCredDescApurPer").ToString.Trim

            ContaContabilDebitoPISCredDescApurAnt = RS.Item("ContaContabilDebitoPISCredDescApurAnt").ToString.Trim
            ContaContabilCreditoPISCredDescApurAnt = RS.Item("ContaContabilCreditoPISCredDescApurAnt").ToString.Trim
            HistoricoCreditoPISCredDescApurAnt = RS.Item("HistoricoCreditoPISCredDescApurAnt").ToString.Trim
            ComplementoHistoricoPISCredDescApurAnt = RS.Item("ComplementoHistoricoPISCredDescApurAnt").ToString.Trim

            ContaContabilDebitoCOFINSCredDescApurPer = RS.Item("ContaContabilDebitoCOFINSCredDescApurPer").ToString.Trim
            ContaContabilCreditoCOFINSCredDescApurPer = RS.Item("ContaContabilCreditoCOFINSCredDescApurPer").ToString.Trim
            HistoricoCreditoCOFINSCredDescApurPer = RS.Item("HistoricoCreditoCOFINSCredDescApurPer").ToString.Trim
            ComplementoHistoricoCOFINSCredDescApurPer = RS.Item("ComplementoHistoricoCOFINSCredDescApurPer").ToString.Trim

            ContaContabilDebitoCOFINSCredDescApurAnt = RS.Item("ContaContabilDebitoCOFINSCredDescApurAnt").ToString.Trim
            ContaContabilCreditoCOFINSCredDescApurAnt = RS.Item("ContaContabilCreditoCOFINSCredDescApurAnt").ToString.Trim
            HistoricoCreditoCOFINSCredDescApurAnt = RS.Item("HistoricoCreditoCOFINSCredDescApurAnt").ToString.Trim
            ComplementoHistoricoCOFINSCredDescApurAnt = RS.Item("ComplementoHistoricoCOFINSCredDescApurAnt").ToString.Trim

            ' Revenue codes and presumption values are read as trimmed text, with no numeric
            ' parsing, unlike the Val conversions used for the day limits above.
            CodRecM205_08 = RS.Item("CodRecM205_08").ToString.Trim
            CodRecM205_12 = RS.Item("CodRecM205_12").ToString.Trim
            CodRecM605_08 = RS.Item("CodRecM605_08").ToString.Trim
            CodRecM605_12 = RS.Item("CodRecM605_12").ToString.Trim
            PresuncaoIRPJComercio = RS.Item("PresuncaoIRPJComercio").ToString.Trim
            PresuncaoIRPJServico = RS.Item("PresuncaoIRPJServico").ToString.Trim

            PresuncaoCSLL = RS.Item("PresuncaoCSLL").ToString.Trim

            PermiteCalculoInventario = RS.Item("PermiteCalculoInventario").ToString.Trim
            CContabilInventario = RS.Item("CContabilInventario").ToString.Trim
            ' Each Boolean option is paired with a text date range that is loaded as trimmed text
            ' whatever the flag's value.
            CreditoOutorgado = IIf(RS.Item("CreditoOutorgado").ToString = "S", True, False)
            VigenciaInicialCreditoOutorgado = RS.Item("VigenciaInicialCreditoOutorgado").ToString.Trim
            VigenciaFinalCreditoOutorgado = RS.Item("VigenciaFinalCreditoOutorgado").ToString.Trim
            LimiteCredito = IIf(RS.Item("LimiteCredito").ToString = "S", True, False)
            VigenciaInicialLimiteCredito = RS.Item("VigenciaInicialLimiteCredito").ToString.Trim
            VigenciaFinalLimiteCredito = RS.Item("VigenciaFinalLimiteCredito").ToString.Trim
            IncluirIPISTLivroFiscalRJ = IIf(RS.Item("IncluirIPISTLivroFiscalRJ").ToString = "S", True, False)

            AjusteUnidC220 = IIf(RS.Item("AjusteUnidC220").ToString = "S", True, False)

            RevalidarNotasJaImportadasTSPED = IIf(RS.Item("RevalidarNotasJaImportadasTSPED").ToString = "S", True, False)

            IgnorarZerosEsquerdaCodigoProduto = IIf(RS.Item("IgnorarZerosEsquerdaCodigoProduto").ToString = "S", True, False)

            ' Responsible-person and user fields are loaded as trimmed text. A NULL in any of them
            ' becomes "".
            CpfResponsavel = RS.Item("CpfResponsavel").ToString.Trim
            NomeResponsavel = RS.Item("NomeResponsavel").ToString.Trim
            EMailResponsavel = RS.Item("EMailResponsavel").ToString.Trim
            CodigoUsuario = RS.Item("CodigoUsuario").ToString.Trim
            CodigoContribuinte = RS.Item("CodigoContribuinte").ToString.Trim
            CIAPCentroCusto = RS.Item("CIAPCentroCusto").ToString.Trim
            CIAPDescricaoCusto = RS.Item("CIAPDescricaoCusto").ToString.Trim

            ' Same exact "S" test as the other flags.
            DetalharR1011 = IIf(RS.Item("DetalharR1011").ToString = "S", True, False)

            ' The product code and ICMS reduction for each case stay as trimmed text and are not
            ' parsed here.
            LaudoGas55_CodigoProduto = RS.Item("LaudoGas55_CodigoProduto").ToString.Trim
            LaudoGas55_ReducaoICMS = RS.Item("LaudoGas55_ReducaoICMS").ToString.Trim
            LaudoGas66_CodigoProduto = RS.Item("LaudoGas66_CodigoProduto").ToString.Trim
            LaudoGas66_ReducaoICMS = RS.Item("LaudoGas66_ReducaoICMS").ToString.Trim

            ' Length is checked without trimming, so a value made of spaces is kept as it is,
            ' untrimmed. Only an empty or NULL column falls back to "N".
            If RS.Item("ProdutoInsumoConsumoCreditoICMS").ToString.Length > 0 Then
                ProdutoInsumoConsumoCreditoICMS = RS.Item("ProdutoInsumoConsumoCreditoICMS").ToString
            Else
                ProdutoInsumoConsumoCreditoICMS = "N"
            End If


            ' Continues the COD_AJ_APUR series, with each member reading the column of its own
            ' name.
            COD_AJ_APUR_51 = RS.Item("COD_AJ_APUR_51").ToString.Trim
            COD_AJ_APUR_52 = RS.Item("COD_AJ_APUR_52").ToString.Trim
            COD_AJ_APUR_53 = RS.Item("COD_AJ_APUR_53").ToString.Trim

            COD_AJ_APUR_54 = RS.Item("COD_AJ_APUR_54").ToString.Trim

            ' The four R1050 fields and the two fields below are loaded as trimmed text.
            R1050_IND_AJ_BC = RS.Item("R1050_IND_AJ_BC").ToString.Trim
            R1050_IND_APROP = RS.Item("R1050_IND_APROP").ToString.Trim
            R1050_NUM_REC = RS.Item("R1050_NUM_REC").ToString.Trim
            R1050_INFO_COMPL = RS.Item("R1050_INFO_COMPL").ToString.Trim

            TipoLeiauteK010 = RS.Item("TipoLeiauteK010").ToString.Trim
            NatRendPadraoR4080 = RS.Item("NatRendPadraoR4080").ToString.Trim


            ' The audit columns are named Usuario and DataHora in the table. The member name
            ' UusarioAlteracao is used as it stands.
            UusarioAlteracao = RS.Item("Usuario").ToString.Trim
            DatahoraAlteracao = RS.Item("DataHora").ToString.Trim
            ' Resets the list before building it, so a second call does not append to the previous
            ' row's column names.
            ColunasTabela = ""
            ' Appends every column returned by select * in reader order, each followed by a pipe.
            ' For example, columns Identificacao, Nome and Obs give "Identificacao|Nome|Obs|", so
            ' the string always ends with a separator.
            For I = 0 To RS.FieldCount - 1
                ColunasTabela = ColunasTabela & RS.GetName(I) & "|"
            Next

            ' Closed here on the success path, before the Finally block closes the connection.
            RS.Close()

        Catch ex As OleDbException
            ' Silent mode throws a new plain Exception with the trimmed message, so callers see
            ' neither the OleDbException type nor its error details. The Finally block still runs
            ' before the exception leaves.
            If ModoSilencioso Then
                Throw New Exception(ex.Message.Trim)
            Else
                ' Interactive mode shows the database message with a notice prefix and then falls
                ' through to return False.
                MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            End If
            ' Exit Function inside a Catch still runs the Finally block, and the result stays the
            ' False set at the start.
            Exit Function

        Catch ex As Exception
            ' Catches the not-found message, missing-column errors and any other failure, with the
            ' same silent or interactive split as above but without the database prefix.
            If ModoSilencioso Then
                Throw New Exception(ex.Message.Trim)
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            End If
            Exit Function

        Finally
            ' Runs on every exit (success, message box or rethrow), so the next command built on
            ' the shared cmd starts with no parameters.
            cmd.Parameters.Clear()
            ' Closes only when the state is Open, so a connection in any other state is left as it
            ' is.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        ' Reached only when no exception was caught, because both Catch blocks either exit or
        ' throw.
        SelectRegistro = True

    End Function

#End Region

End Class

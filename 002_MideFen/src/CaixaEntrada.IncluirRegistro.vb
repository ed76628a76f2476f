Option Strict Off
Imports System.Data.OleDb

Partial Public Class CaixaEntrada

    ''' <summary>
    ''' Saves the inbox held in this object's fields twice. The full configuration row goes through
    ''' cmd on DB, and a registration row for the centralizer goes through cmd2 on DB2, each inside
    ''' its own transaction. Returns True only when the Try block runs to its end. Any validation or
    ''' database error is shown in a message box, every transaction that was begun is rolled back,
    ''' and the function returns False.
    ''' </summary>
    Public Function IncluirRegistro(ByVal MySettingsIDCentralizador As String, ByVal MySettingsOrigemClienteCentralizador As String) As Boolean
        ' The result starts False. The error paths jump to Fim, past the line that sets True, so
        ' they leave it False.
        IncluirRegistro = False
        Dim GDFELightCentralizador As String
        Dim CaixasCadastradas As String
        ' Both transaction fields are cleared first. A failure raised before BeginTransaction then
        ' finds them Nothing, and the catch blocks skip Rollback instead of touching a transaction
        ' left over from an earlier call.
        objTran = Nothing
        objTran2 = Nothing

        Try

            ' Both connections are opened up front. DB serves cmd: the CentralizaValores check and
            ' the full insert. DB2 serves cmd2: the duplicate check, the GDFELight lookup and the
            ' registration row. Only the closed state is tested, so a connection that is already
            ' open is reused.
            If DB.State = ConnectionState.Closed Then DB.Open()
            If DB2.State = ConnectionState.Closed Then DB2.Open()

            ' Collects, as readable text, each other centralizer that already holds this
            ' Identificacao. An empty string after the loop means the inbox may be registered
            ' here.
            CaixasCadastradas = ""

            ' Reads the registrations of this Identificacao in all centralizers. This runs before
            ' any transaction is opened.
            SQL = "select Centralizador, Nome, Status from TORROREXCaixaEntrada with (nolock)"
            SQL = SQL & " where Identificacao = " & aspas(Identificacao)

            cmd2.CommandText = SQL
            RS = cmd2.ExecuteReader

            Do While RS.Read
                ' A row blocks the registration only when it belongs to a different centralizer
                ' and its Status is not 'C'. Rows of the current centralizer and excluded rows are
                ' skipped, which matches the rule in QtdeCaixasCadastradas. Example: rows (X, 'A')
                ' and (current, 'A') produce text for X only. Both sides of And are always
                ' evaluated.
                If (RS("Centralizador").ToString.Trim <> MySettingsIDCentralizador) And (RS("Status").ToString.Trim <> "C") Then
                    ' Each match is appended as the centralizer, then ' - Nome : ', then the
                    ' trimmed name. Several matches are joined with no separator between them.
                    CaixasCadastradas = CaixasCadastradas & RS("Centralizador").ToString.Trim & " - Nome : " & RS("Nome").ToString.Trim
                End If
            Loop
            ' The reader is closed before cmd2 is given its next statement on DB2.
            RS.Close()

            ' The thrown message lists the centralizers found. It reaches the general Exception
            ' handler, and because no transaction exists yet, nothing is rolled back.
            If Not (CaixasCadastradas.Trim.Length = 0) Then
                Throw New System.Exception("Caixa de Entrada Já cadastrada em outro Centralizador! " & vbNewLine & "Centralizador : " & CaixasCadastradas)
            End If


            ' When this inbox is to centralize values, no other inbox may already have
            ' CentralizaValores = 'S'. The count leaves out this Identificacao, so saving again
            ' the inbox that already holds the flag passes, while a second inbox gets the error. A
            ' null flag is read as an empty string and does not count.
            If CentralizaValores = True Then
                'consiste se já existe uma caixa configurada para realizar a centralização
                SQL = "SELECT COUNT(*) FROM RFDCAIXAENTRADA WHERE ISNULL(CentralizaValores, '') = 'S' AND Identificacao <> " & aspas(Identificacao)
                cmd.CommandText = SQL
                ' ExecuteScalar returns the count as an object, and ToString with Val turns it
                ' into a number. One existing centralizing inbox gives 1, which raises the
                ' exception.
                If Val(cmd.ExecuteScalar.ToString) > 0 Then
                    Throw New System.Exception("Somente uma Caixa de Entrada pode ser Configurada como Centralizadora de Valores!")
                End If
            End If


            ' Transactions start only after every validation has passed, so a rejected inbox
            ' writes nothing. Each command is tied to the transaction of its own connection before
            ' it runs. A command left without it would be refused while its connection has a
            ' pending local transaction.
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran
            objTran2 = DB2.BeginTransaction
            cmd2.Transaction = objTran2

            ' Full configuration row. Values are matched by position, not by name. A column added
            ' to this list needs a value at the same position in the list after 'values ('. If the
            ' counts differ, the insert fails inside the transaction.
            SQL = "insert into TORROREXCaixaEntrada ( "
            SQL = SQL & "Identificacao,"
            SQL = SQL & "nome,"
            SQL = SQL & "obs,"
            SQL = SQL & "email,"
            SQL = SQL & "Endereco,"
            SQL = SQL & "Bairro,"
            SQL = SQL & "Nro,"
            SQL = SQL & "Complemento,"
            SQL = SQL & "IE,"
            SQL = SQL & "CNAE,"
            SQL = SQL & "CodigoCidade,"
            SQL = SQL & "Cidade,"
            SQL = SQL & "UF,"
            SQL = SQL & "CEP,"
            SQL = SQL & "Telefone,"
            SQL = SQL & "Contato,"
            SQL = SQL & "NomeRegraConversaoICMS,"
            SQL = SQL & "NomeRegraConversaoIPI,"
            SQL = SQL & "NomeRegraConversaoPISCOFINS,"
            SQL = SQL & "RegraConversaoCadProdutos,"
            SQL = SQL & "RegraConversaoCadProdutosSaida,"
            SQL = SQL & "AssumirZerosPLU,"
            SQL = SQL & "AliqPISDefault,"
            SQL = SQL & "AliqCOFINSDefault,"
            SQL = SQL & "ecf,"
            SQL = SQL & "nfvc,"
            SQL = SQL & "nf1,"
            SQL = SQL & "nfe,"
            SQL = SQL & "SPED,"
            SQL = SQL & "BAK,"
            SQL = SQL & "codigoacesso,"
            SQL = SQL & "Notificacao,"
            SQL = SQL & "TipoArmazenagemECF,"
            SQL = SQL & "BlocoP,"
            SQL = SQL & "FlagAjustePerdaMesPosterior,"
            SQL = SQL & "COD_ATIV_ECON,"
            SQL = SQL & "CodigoGenericoNFServico,"
            SQL = SQL & "CodigoGenericoNFServicoContratado,"
            SQL = SQL & "CodigoGenericoCTEOS,"
            SQL = SQL & "FlagCod9999,"
            SQL = SQL & "ObrigatorioProdutoValidacao,"
            SQL = SQL & "ImportarAutomaticoNoErroValidacao,"
            SQL = SQL & "Manifestacao,"
            SQL = SQL & "ObrigatorioDigitarDataApuracao,"
            SQL = SQL & "VinculaManifestacaoValidacao,"
            SQL = SQL & "ObrigatorioValidarDuplicata,"
            SQL = SQL & "BloqueiaSemGNRE,"
            SQL = SQL & "BloqueiaSemReferenciada,"
            SQL = SQL & "BloqueiaProdutorRural, "
            SQL = SQL & "RegimeBenefEspICMS,"
            SQL = SQL & "IntervencaoCSTProduto,"
            SQL = SQL & "RegraCestaBasicaRJ,"
            SQL = SQL & "GeraCreditoCombustivel,"
            SQL = SQL & "CentralizaValores,"
            SQL = SQL & "ApuracaoCentralizada,"
            SQL = SQL & "IgnorarSPEDSefaz,"
            SQL = SQL & "IgnoraLMC,"
            SQL = SQL & "ConsiderarIPInoPISCOFINS,"
            SQL = SQL & "LiminarEnergia,"
            SQL = SQL & "flagGeraNCM_Branco_TipoItemUsoConsumo,"
            SQL = SQL & "IntervencaoFatorConversaoXML,"
            SQL = SQL & "IntervencaoCFOPTipoItem,"
            SQL = SQL & "IntervencaoCFOPTipoItemSaida,"
            SQL = SQL & "IntervencaoValorContabilDiferente,"
            SQL = SQL & "IntervencaoAtividadeEmBranco,"
            SQL = SQL & "IntervencaoIEParticipanteDivergeIEXML,"
            SQL = SQL & "IntervencaoTamanhoIEParticipanteDivergenteUF,"
            SQL = SQL & "Assumir70_PisCofins_ProdutorRural,"
            SQL = SQL & "AssumirCNPJPLU,"
            SQL = SQL & "NaoAplicarMateriaPrima0002,"
            SQL = SQL & "RelacionarProdutoPeloEAN,"
            SQL = SQL & "IntervensaoEmissaoPropriaICMS,"
            SQL = SQL & "IntervensaoEmissaoPropriaPISCOFINS,"
            SQL = SQL & "RegimeEspecialICMS,"
            SQL = SQL & "RegimeEspecialICMSDePara,"
            SQL = SQL & "RegimeEspecialICMS2,"
            SQL = SQL & "DataRegimeEspecialICMS2,"
            SQL = SQL & "Ativo,"
            SQL = SQL & "TORROREXWeb,"
            SQL = SQL & "UsuarioSefaz,"
            SQL = SQL & "SenhaSefaz,"
            SQL = SQL & "CategoriaUsuarioSefaz,"
            SQL = SQL & "ChaveConsultaSATSefaz,"
            SQL = SQL & "CodigoServicoISS,"
            SQL = SQL & "InscricaoMunicipal,"
            SQL = SQL & "SerieRPS,"
            SQL = SQL & "CFOPIsentasTrib,"
            SQL = SQL & "CFOPSubs,"
            SQL = SQL & "LimiteDiasManifestValidEstadual,"
            SQL = SQL & "LimiteDiasManifestValidInterEstadual,"
            SQL = SQL & "DiasManifestNRealizadaEstadual,"
            SQL = SQL & "DiasManifestNRealizadaInterEstadual,"
            SQL = SQL & "GrupoEconomico,"
            SQL = SQL & "CaixaEntradaBaseRelacionaProduto,"
            SQL = SQL & "CertificadoSubject,"
            SQL = SQL & "CertificadoSerial,"
            SQL = SQL & "Suframa,"
            SQL = SQL & "OptanteSimplesNacional,"
            SQL = SQL & "RegimeTributario,"
            SQL = SQL & "Perfil,"
            SQL = SQL & "IndAtiv,"
            SQL = SQL & "CLAS_ESTAB_IND,"
            SQL = SQL & "IndAtivSPEDFederal,"
            SQL = SQL & "IndAtivAnexo,"
            SQL = SQL & "SeparaDAS,"
            SQL = SQL & "FatorR,"
            SQL = SQL & "CPFResponsavelSimplesNacional,"
            SQL = SQL & "CodigoAcessoSimplesNacional,"
            SQL = SQL & "CodIncTrib,"
            SQL = SQL & "IndAproCred,"
            SQL = SQL & "CodTipoCont,"
            SQL = SQL & "CodContribuicao,"
            SQL = SQL & "DefaulUsoNFEntrada,"
            SQL = SQL & "CNPJInterventor,"
            SQL = SQL & "NomeInterventor,"
            SQL = SQL & "IEInterventor,"
            SQL = SQL & "IMInterventor,"
            SQL = SQL & "EnderecoInterventor,"
            SQL = SQL & "UFInterventor,"
            SQL = SQL & "Dt_vencimento,"
            SQL = SQL & "Cod_Receita,"
            ' The adjustment-code columns run from COD_AJ_APUR to COD_AJ_APUR_50 with no _14
            ' column. The value list follows the same order.
            SQL = SQL & "COD_AJ_APUR,"
            SQL = SQL & "COD_AJ_APUR_ENTRADA, "
            SQL = SQL & "COD_AJ_APUR_13, "
            SQL = SQL & "COD_AJ_APUR_15, "
            SQL = SQL & "COD_AJ_APUR_16, "
            SQL = SQL & "COD_AJ_APUR_17, "
            SQL = SQL & "COD_AJ_APUR_18, "
            SQL = SQL & "COD_AJ_APUR_19, "
            SQL = SQL & "COD_AJ_APUR_20, "
            SQL = SQL & "COD_AJ_APUR_21, "
            SQL = SQL & "COD_AJ_APUR_22, "
            SQL = SQL & "COD_AJ_APUR_23, "
            SQL = SQL & "COD_AJ_APUR_24, "
            SQL = SQL & "COD_AJ_APUR_25, "
            SQL = SQL & "COD_AJ_APUR_26, "
            SQL = SQL & "COD_AJ_APUR_27, "
            SQL = SQL & "COD_AJ_APUR_28, "
            SQL = SQL & "COD_AJ_APUR_29, "
            SQL = SQL & "COD_AJ_APUR_30, "
            SQL = SQL & "COD_AJ_APUR_31, "
            SQL = SQL & "COD_AJ_APUR_32, "
            SQL = SQL & "COD_AJ_APUR_33, "
            SQL = SQL & "COD_AJ_APUR_34, "
            SQL = SQL & "COD_AJ_APUR_35, "
            SQL = SQL & "COD_AJ_APUR_36, "
            SQL = SQL & "COD_AJ_APUR_37, "
            SQL = SQL & "COD_AJ_APUR_38, "
            SQL = SQL & "COD_AJ_APUR_39, "
            SQL = SQL & "COD_AJ_APUR_40, "
            SQL = SQL & "COD_AJ_APUR_41, "
            SQL = SQL & "COD_AJ_APUR_42, "
            SQL = SQL & "COD_AJ_APUR_43, "
            SQL = SQL & "COD_AJ_APUR_44, "
            SQL = SQL & "COD_AJ_APUR_45, "
            SQL = SQL & "COD_AJ_APUR_46, "
            SQL = SQL & "COD_AJ_APUR_47, "
            SQL = SQL & "COD_AJ_APUR_48, "
            SQL = SQL & "COD_AJ_APUR_49, "
            SQL = SQL & "COD_AJ_APUR_50, "
            SQL = SQL & "VL_PADRAO_DIVERGENCIA, "
            SQL = SQL & "IncluirSTLivroFiscal,"
            SQL = SQL & "LimparCod_CTA,"
            SQL = SQL & "ConsiderarComoMatrizFederal,"
            SQL = SQL & "GerarCadastroTipoItemDefault,"
            SQL = SQL & "SATComVisaoXML,"
            SQL = SQL & "DesconsideraRateio,"
            SQL = SQL & "ConsideraBaseComoReceita,"
            SQL = SQL & "GerarEstornoDevulucaoVendas,"
            SQL = SQL & "BasePisCofinsXML,"
            SQL = SQL & "IgnoraRegraImportacao,"
            SQL = SQL & "DateDiffUFEstaduais,"
            SQL = SQL & "DateDiffUFInterEstaduais,"
            SQL = SQL & "ContaContabilDebitoICMSTotalCreditos,"
            SQL = SQL & "ContaContabilCreditoICMSTotalCreditos,"
            SQL = SQL & "HistoricoICMSTotalCreditos,"
            SQL = SQL & "ComplementoHistoricoPadraoICMSTotalCreditos,"
            SQL = SQL & "ContaContabilDebitoICMSTotalDebitos,"
            SQL = SQL & "ContaContabilCreditoICMSTotalDebitos,"
            SQL = SQL & "HistoricoICMSTotalDebitos,"
            SQL = SQL & "ComplementoHistoricoPadraoICMSTotalDebitos,"
            SQL = SQL & "ContaContabilDebitoICMSTotalRecolher,"
            SQL = SQL & "ContaContabilCreditoICMSTotalRecolher,"
            SQL = SQL & "HistoricoICMSTotalRecolher,"
            SQL = SQL & "ComplementoHistoricoPadraoICMSTotalRecolher,"
            SQL = SQL & "ContaContabilDebitoICMSTotalCompensar,"
            SQL = SQL & "ContaContabilCreditoICMSTotalCompensar,"
            SQL = SQL & "HistoricoICMSTotalCompensar,"
            SQL = SQL & "ComplementoHistoricoPadraoICMSTotalCompensar,"
            SQL = SQL & "ContaContabilDebitoPISCredDescApurPer,"
            SQL = SQL & "ContaContabilCreditoPISCredDescApurPer,"
            SQL = SQL & "HistoricoCreditoPISCredDescApurPer,"
            SQL = SQL & "ComplementoHistoricoPISCredDescApurPer,"
            SQL = SQL & "ContaContabilDebitoPISCredDescApurAnt,"
            SQL = SQL & "ContaContabilCreditoPISCredDescApurAnt,"
            SQL = SQL & "HistoricoCreditoPISCredDescApurAnt,"
            SQL = SQL & "ComplementoHistoricoPISCredDescApurAnt,"
            SQL = SQL & "ContaContabilDebitoCOFINSCredDescApurPer,"
            SQL = SQL & "ContaContabilCreditoCOFINSCredDescApurPer,"
            SQL = SQL & "HistoricoCreditoCOFINSCredDescApurPer,"
            SQL = SQL & "ComplementoHistoricoCOFINSCredDescApurPer,"
            SQL = SQL & "ContaContabilDebitoCOFINSCredDescApurAnt,"
            SQL = SQL & "ContaContabilCreditoCOFINSCredDescApurAnt,"
            SQL = SQL & "HistoricoCreditoCOFINSCredDescApurAnt,"
            SQL = SQL & "ComplementoHistoricoCOFINSCredDescApurAnt,"
            SQL = SQL & "CodRecM205_08,"
            SQL = SQL & "CodRecM205_12,"
            SQL = SQL & "CodRecM605_08,"
            SQL = SQL & "CodRecM605_12,"
            SQL = SQL & "PresuncaoIRPJComercio,"
            SQL = SQL & "PresuncaoIRPJServico,"
            SQL = SQL & "PresuncaoCSLL,"
            SQL = SQL & "COD_CTA,"
            SQL = SQL & "CpfResponsavel,"
            SQL = SQL & "NomeResponsavel,"
            SQL = SQL & "EMailResponsavel,"
            SQL = SQL & "CodigoUsuario,"
            SQL = SQL & "CodigoContribuinte,"
            SQL = SQL & "PermiteCalculoInventario,"
            SQL = SQL & "CContabilInventario,"
            SQL = SQL & "RelacionarProdutosNaoCadastrados,"
            SQL = SQL & "ImportarNotasBarradasProxDiaUtil,"
            SQL = SQL & "CreditoOutorgado,"
            SQL = SQL & "VigenciaInicialCreditoOutorgado,"
            SQL = SQL & "VigenciaFinalCreditoOutorgado,"
            SQL = SQL & "LimiteCredito,"
            SQL = SQL & "VigenciaInicialLimiteCredito,"
            SQL = SQL & "VigenciaFinalLimiteCredito,"
            SQL = SQL & "IncluirIPISTLivroFiscalRJ,"
            SQL = SQL & "AjusteUnidC220,"
            SQL = SQL & "RevalidarNotasJaImportadasTSPED,"
            SQL = SQL & "IgnorarZerosEsquerdaCodigoProduto,"
            SQL = SQL & "CIAPCentroCusto,"
            SQL = SQL & "CIAPDescricaoCusto,"
            SQL = SQL & "LaudoGas55_CodigoProduto,"
            SQL = SQL & "LaudoGas55_ReducaoICMS,"
            SQL = SQL & "LaudoGas66_CodigoProduto,"
            SQL = SQL & "LaudoGas66_ReducaoICMS,"
            SQL = SQL & "ProdutoInsumoConsumoCreditoICMS,"
            SQL = SQL & "DetalharR1011,"
            ' Codes 51 to 54 sit here, after DetalharR1011, not after code 50. Their values take
            ' the same place in the value list.
            SQL = SQL & "COD_AJ_APUR_51, "
            SQL = SQL & "COD_AJ_APUR_52, "
            SQL = SQL & "COD_AJ_APUR_53, "
            SQL = SQL & "COD_AJ_APUR_54, "
            SQL = SQL & " R1050_IND_AJ_BC, "
            SQL = SQL & " R1050_IND_APROP, "
            SQL = SQL & " R1050_NUM_REC, "
            SQL = SQL & " R1050_INFO_COMPL, "
            SQL = SQL & " DataAberturaCNPJ, "
            SQL = SQL & " DataBaixaCNPJ, "
            SQL = SQL & " TipoLeiauteK010, "
            SQL = SQL & " NatRendPadraoR4080 "
            ' In the value list, most text goes through aspas and Boolean options are written as
            ' 'S' or 'N'. Rates and amounts go through SQLDecimal, day counts through Val, and
            ' dates through SQLDate.
            SQL = SQL & ") values ("

            ' Identificacao comes first, matching the first column. Every value is followed by a
            ' comma except the last one, NatRendPadraoR4080.
            SQL = SQL & aspas(Identificacao) & ","
            SQL = SQL & aspas(Nome) & ","
            SQL = SQL & aspas(Obs) & ","
            SQL = SQL & aspas(Email) & ","
            SQL = SQL & aspas(Endereco) & ","
            SQL = SQL & aspas(Bairro) & ","
            SQL = SQL & aspas(Nro) & ","
            SQL = SQL & aspas(Complemento) & ","
            SQL = SQL & aspas(IE) & ","
            SQL = SQL & aspas(CNAE) & ","
            SQL = SQL & aspas(CodigoCidade) & ","
            SQL = SQL & aspas(Cidade) & ","
            SQL = SQL & aspas(UF) & ","
            SQL = SQL & aspas(CEP) & ","
            SQL = SQL & aspas(Telefone) & ","
            SQL = SQL & aspas(Contato) & ","
            SQL = SQL & aspas(NomeRegraConversaoICMS) & ","
            SQL = SQL & aspas(NomeRegraConversaoIPI) & ","
            SQL = SQL & aspas(NomeRegraConversaoPISCOFINS) & ","
            SQL = SQL & aspas(RegraConversaoCadProdutos) & ","
            SQL = SQL & aspas(RegraConversaoCadProdutosSaida) & ","
            SQL = SQL & aspas(AssumirZerosPLU) & ","
            SQL = SQL & SQLDecimal(AliqPISDefault) & ","
            SQL = SQL & SQLDecimal(AliqCOFINSDefault) & ","
            ' A True option becomes 'S' and anything else becomes 'N'. The same 'S'/'N' convention
            ' is read back further down for BAK, NFE and SPK.
            SQL = SQL & aspas(IIf(ECF = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(NFVC = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(NF1 = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(NFE = True, "S", "N")) & ","
            ' The SPED column is always written as 'N' here, whatever the object holds.
            SQL = SQL & aspas("N") & ","
            SQL = SQL & aspas(IIf(BAK = True, "S", "N")) & ","
            SQL = SQL & aspas(CodigoAcesso) & ","
            SQL = SQL & aspas(IIf(Notificacao = True, "S", "N")) & ","
            SQL = SQL & aspas(TipoArmazenagemECF) & ","
            SQL = SQL & aspas(IIf(BlocoP = True, "S", "N")) & ","
            SQL = SQL & aspas(FlagAjustePerdaMesPosterior) & ","
            SQL = SQL & aspas(COD_ATIV_ECON) & ","
            SQL = SQL & aspas(CodigoGenericoNFServico) & ","
            SQL = SQL & aspas(CodigoGenericoNFServicoContratado) & ","
            SQL = SQL & aspas(CodigoGenericoCTEOS) & ","
            SQL = SQL & aspas(IIf(FlagCod9999 = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(ObrigatorioProdutoValidacao = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(ImportarAutomaticoNoErroValidacao = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(Manifestacao = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(ObrigatorioDigitarDataApuracao = True, "S", "N")) & ","
            SQL = SQL & aspas(VinculaManifestacaoValidacao) & ","
            SQL = SQL & aspas(IIf(ObrigatorioValidarDuplicata = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(BloqueiaSemGNRE = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(BloqueiaSemReferenciada = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(BloqueiaProdutorRural = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(RegimeBenefEspICMS = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(IntervencaoCSTProduto = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(RegraCestaBasicaRJ = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(GeraCreditoCombustivel = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(CentralizaValores = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(ApuracaoCentralizada = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(IgnorarSPEDSefaz = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(IgnoraLMC = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(ConsiderarIPInoPISCOFINS = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(LiminarEnergia = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(flagGeraNCM_Branco_TipoItemUsoConsumo = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(IntervencaoFatorConversaoXML = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(IntervencaoCFOPTipoItem = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(IntervencaoCFOPTipoItemSaida = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(IntervencaoValorContabilDiferente = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(IntervencaoAtividadeEmBranco = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(IntervencaoIEParticipanteDivergeIEXML = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(IntervencaoTamanhoIEParticipanteDivergenteUF = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(Assumir70_PisCofins_ProdutorRural = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(AssumirCNPJPLU = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(NaoAplicarMateriaPrima0002 = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(RelacionarProdutoPeloEAN = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(IntervensaoEmissaoPropriaICMS = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(IntervensaoEmissaoPropriaPISCOFINS = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(RegimeEspecialICMS = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(RegimeEspecialICMSDePara = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(RegimeEspecialICMS2 = True, "S", "N")) & ","
            ' Dates go through SQLDate with the column's SQL type: smalldatetime here, and date
            ' for the CNPJ dates further down.
            SQL = SQL & SQLDate(DataRegimeEspecialICMS2, "S", "smalldatetime") & ","
            SQL = SQL & aspas(IIf(Ativo = True, "S", "N")) & ","
            SQL = SQL & aspas(IIf(TORROREXWeb = True, "S", "N")) & ","
            ' These two values are quoted by hand. Each is wrapped in single quotes with every
            ' embedded quote doubled, so a user d'agua is written as 'd''agua'.
            SQL = SQL & "'" & Replace(UsuarioSefaz, "'", "''") & "',"
            SQL = SQL & "'" & Replace(SenhaSefaz, "'", "''") & "',"
            SQL = SQL & aspas(CategoriaUsuarioSefaz) & ","
            SQL = SQL & aspas(ChaveConsultaSATSefaz) & ","
            SQL = SQL & aspas(CodigoServicoISS) & ","
            SQL = SQL & aspas(InscricaoMunicipal) & ","
            SQL = SQL & aspas(SerieRPS) & ","
            SQL = SQL & aspas(CFOPIsentasTrib) & ","
            SQL = SQL & aspas(CFOPSubs) & ","
            ' Day limits are written as bare numbers through Val, which reads only the leading
            ' numeric part. Both '15' and '15 dias' give 15, and empty or non-numeric text gives
            ' 0.
            SQL = SQL & Val(LimiteDiasManifestValidEstadual) & ","
            SQL = SQL & Val(LimiteDiasManifestValidInterEstadual) & ","
            SQL = SQL & Val(DiasManifestNRealizadaEstadual) & ","
            SQL = SQL & Val(DiasManifestNRealizadaInterEstadual) & ","
            SQL = SQL & aspas(GrupoEconomico) & ","
            SQL = SQL & aspas(CaixaEntradaBaseRelacionaProduto) & ","
            SQL = SQL & aspas(CertificadoSubject) & ","
            SQL = SQL & aspas(CertificadoSerial) & ","
            SQL = SQL & aspas(Suframa) & ","
            SQL = SQL & aspas(OptanteSimplesNacional) & ","
            SQL = SQL & aspas(RegimeTributario) & ","
            SQL = SQL & aspas(Perfil) & ","
            SQL = SQL & aspas(IndAtiv) & ","
            SQL = SQL & aspas(CLAS_ESTAB_IND) & ","
            SQL = SQL & aspas(IndAtivSPEDFederal) & ","
            SQL = SQL & aspas(IndAtivAnexo) & ","
            ' These flags are passed straight to IIf as the condition. With Option Strict Off, a
            ' non-Boolean value is converted to Boolean at run time. A value that cannot be
            ' converted raises an error, and the transactions are rolled back.
            SQL = SQL & aspas(IIf(SeparaDAS, "S", "N")) & ","
            SQL = SQL & aspas(IIf(FatorR, "S", "N")) & ","
            SQL = SQL & aspas(CPFResponsavelSimplesNacional) & ","
            SQL = SQL & aspas(CodigoAcessoSimplesNacional) & ","
            SQL = SQL & aspas(CodIncTrib) & ","
            SQL = SQL & aspas(IndAproCred) & ","
            SQL = SQL & aspas(CodTipoCont) & ","
            SQL = SQL & aspas(CodContribuicao) & ","
            SQL = SQL & aspas(DefaulUsoNFEntrada) & ","
            SQL = SQL & aspas(CNPJInterventor) & ","
            SQL = SQL & aspas(NomeInterventor) & ","
            SQL = SQL & aspas(IEInterventor) & ","
            SQL = SQL & aspas(IMInterventor) & ","
            SQL = SQL & aspas(EnderecoInterventor) & ","
            SQL = SQL & aspas(UFInterventor) & ","
            SQL = SQL & aspas(Dt_vencimento) & ","
            SQL = SQL & aspas(Cod_Receita) & ","
            ' Positional mapping: this value fills the COD_AJ_APUR column, and the next one
            ' (COD_AJ_APUR_12) fills COD_AJ_APUR_ENTRADA. From COD_AJ_APUR_13 on, the value names
            ' match the column names.
            SQL = SQL & aspas(COD_AJ_APUR_11) & ","
            SQL = SQL & aspas(COD_AJ_APUR_12) & ","
            SQL = SQL & aspas(COD_AJ_APUR_13) & ","
            SQL = SQL & aspas(COD_AJ_APUR_15) & ","
            SQL = SQL & aspas(COD_AJ_APUR_16) & ","
            SQL = SQL & aspas(COD_AJ_APUR_17) & ","
            SQL = SQL & aspas(COD_AJ_APUR_18) & ","
            SQL = SQL & aspas(COD_AJ_APUR_19) & ","
            SQL = SQL & aspas(COD_AJ_APUR_20) & ","
            SQL = SQL & aspas(COD_AJ_APUR_21) & ","
            SQL = SQL & aspas(COD_AJ_APUR_22) & ","
            SQL = SQL & aspas(COD_AJ_APUR_23) & ","
            SQL = SQL & aspas(COD_AJ_APUR_24) & ","
            SQL = SQL & aspas(COD_AJ_APUR_25) & ","
            SQL = SQL & aspas(COD_AJ_APUR_26) & ","
            SQL = SQL & aspas(COD_AJ_APUR_27) & ","
            SQL = SQL & aspas(COD_AJ_APUR_28) & ","
            SQL = SQL & aspas(COD_AJ_APUR_29) & ","
            SQL = SQL & aspas(COD_AJ_APUR_30) & ","
            SQL = SQL & aspas(COD_AJ_APUR_31) & ","
            SQL = SQL & aspas(COD_AJ_APUR_32) & ","
            SQL = SQL & aspas(COD_AJ_APUR_33) & ","
            SQL = SQL & aspas(COD_AJ_APUR_34) & ","
            SQL = SQL & aspas(COD_AJ_APUR_35) & ","
            SQL = SQL & aspas(COD_AJ_APUR_36) & ","
            SQL = SQL & aspas(COD_AJ_APUR_37) & ","
            SQL = SQL & aspas(COD_AJ_APUR_38) & ","
            SQL = SQL & aspas(COD_AJ_APUR_39) & ","
            SQL = SQL & aspas(COD_AJ_APUR_40) & ","
            SQL = SQL & aspas(COD_AJ_APUR_41) & ","
            SQL = SQL & aspas(COD_AJ_APUR_42) & ","
            SQL = SQL & aspas(COD_AJ_APUR_43) & ","
            SQL = SQL & aspas(COD_AJ_APUR_44) & ","
            SQL = SQL & aspas(COD_AJ_APUR_45) & ","
            SQL = SQL & aspas(COD_AJ_APUR_46) & ","
            SQL = SQL & aspas(COD_AJ_APUR_47) & ","
            SQL = SQL & aspas(COD_AJ_APUR_48) & ","
            SQL = SQL & aspas(COD_AJ_APUR_49) & ","
            SQL = SQL & aspas(COD_AJ_APUR_50) & ","
            ' VL_PADRAO_DIVERGENCIA goes through SQLDecimal, like the default PIS and COFINS
            ' rates, rather than through aspas.
            SQL = SQL & SQLDecimal(VL_PADRAO_DIVERGENCIA) & ","
            SQL = SQL & aspas(IncluirSTLivroFiscal) & ","
            SQL = SQL & aspas(LimparCod_CTA) & ","
            SQL = SQL & aspas(ConsiderarComoMatrizFederal) & ","
            SQL = SQL & aspas(GerarCadastroTipoItemDefault) & ","
            SQL = SQL & aspas(SATComVisaoXML) & ","
            SQL = SQL & aspas(DesconsideraRateio) & ","
            SQL = SQL & aspas(ConsideraBaseComoReceita) & ","
            SQL = SQL & aspas(GerarEstornoDevulucaoVendas) & ","
            SQL = SQL & aspas(BasePisCofinsXML) & ","
            SQL = SQL & aspas(IgnoraRegraImportacao) & ","
            SQL = SQL & aspas(DateDiffUFEstaduais) & ","
            SQL = SQL & aspas(DateDiffUFInterEstaduais) & ","
            SQL = SQL & aspas(ContaContabilDebitoICMSTotalCreditos) & ","
            SQL = SQL & aspas(ContaContabilCreditoICMSTotalCreditos) & ","
            SQL = SQL & aspas(HistoricoICMSTotalCreditos) & ","
            SQL = SQL & aspas(ComplementoHistoricoPadraoICMSTotalCreditos) & ","
            SQL = SQL & aspas(ContaContabilDebitoICMSTotalDebitos) & ","
            SQL = SQL & aspas(ContaContabilCreditoICMSTotalDebitos) & ","
            SQL = SQL & aspas(HistoricoICMSTotalDebitos) & ","
            SQL = SQL & aspas(ComplementoHistoricoPadraoICMSTotalDebitos) & ","
            SQL = SQL & aspas(ContaContabilDebitoICMSTotalRecolher) & ","
            SQL = SQL & aspas(ContaContabilCreditoICMSTotalRecolher) & ","
            SQL = SQL & aspas(HistoricoICMSTotalRecolher) & ","
            SQL = SQL & aspas(ComplementoHistoricoPadraoICMSTotalRecolher) & ","
            SQL = SQL & aspas(ContaContabilDebitoICMSTotalCompensar) & ","
            SQL = SQL & aspas(ContaContabilCreditoICMSTotalCompensar) & ","
            SQL = SQL & aspas(HistoricoICMSTotalCompensar) & ","
            SQL = SQL & aspas(ComplementoHistoricoPadraoICMSTotalCompensar) & ","
            SQL = SQL & aspas(ContaContabilDebitoPISCredDescApurPer) & ","
            SQL = SQL & aspas(ContaContabilCreditoPISCredDescApurPer) & ","
            SQL = SQL & aspas(HistoricoCreditoPISCredDescApurPer) & ","
            SQL = SQL & aspas(ComplementoHistoricoPISCredDescApurPer) & ","
            SQL = SQL & aspas(ContaContabilDebitoPISCredDescApurAnt) & ","
            SQL = SQL & aspas(ContaContabilCreditoPISCredDescApurAnt) & ","
            SQL = SQL & aspas(HistoricoCreditoPISCredDescApurAnt) & ","
            SQL = SQL & aspas(ComplementoHistoricoPISCredDescApurAnt) & ","
            SQL = SQL & aspas(ContaContabilDebitoCOFINSCredDescApurPer) & ","
            SQL = SQL & aspas(ContaContabilCreditoCOFINSCredDescApurPer) & ","
            SQL = SQL & aspas(HistoricoCreditoCOFINSCredDescApurPer) & ","
            SQL = SQL & aspas(ComplementoHistoricoCOFINSCredDescApurPer) & ","
            SQL = SQL & aspas(ContaContabilDebitoCOFINSCredDescApurAnt) & ","
            SQL = SQL & aspas(ContaContabilCreditoCOFINSCredDescApurAnt) & ","
            SQL = SQL & aspas(HistoricoCreditoCOFINSCredDescApurAnt) & ","
            SQL = SQL & aspas(ComplementoHistoricoCOFINSCredDescApurAnt) & ","
            SQL = SQL & aspas(CodRecM205_08) & ","
            SQL = SQL & aspas(CodRecM205_12) & ","
            SQL = SQL & aspas(CodRecM605_08) & ","
            SQL = SQL & aspas(CodRecM605_12) & ","
            SQL = SQL & SQLDecimal(PresuncaoIRPJComercio) & ","
            SQL = SQL & SQLDecimal(PresuncaoIRPJServico) & ","
            SQL = SQL & SQLDecimal(PresuncaoCSLL) & ","
            ' COD_CTA, and PermiteCalculoInventario below, also go through SQLDecimal instead of
            ' aspas. They are formatted the same way as the rates around them.
            SQL = SQL & SQLDecimal(COD_CTA) & ","
            SQL = SQL & aspas(CpfResponsavel) & ","
            SQL = SQL & aspas(NomeResponsavel) & ","
            SQL = SQL & aspas(EMailResponsavel) & ","
            SQL = SQL & aspas(CodigoUsuario) & ","
            SQL = SQL & aspas(CodigoContribuinte) & ","
            SQL = SQL & SQLDecimal(PermiteCalculoInventario) & ","
            SQL = SQL & aspas(CContabilInventario) & ","
            SQL = SQL & aspas(RelacionarProdutosNaoCadastrados) & ","
            SQL = SQL & aspas(ImportarNotasBarradasProxDiaUtil) & ","
            ' Each period flag, CreditoOutorgado and LimiteCredito, is followed by its start and
            ' end dates, all written as smalldatetime.
            SQL = SQL & aspas(IIf(CreditoOutorgado, "S", "N")) & ","
            SQL = SQL & SQLDate(VigenciaInicialCreditoOutorgado, "S", "smalldatetime") & ","
            SQL = SQL & SQLDate(VigenciaFinalCreditoOutorgado, "S", "smalldatetime") & ","
            SQL = SQL & aspas(IIf(LimiteCredito, "S", "N")) & ","
            SQL = SQL & SQLDate(VigenciaInicialLimiteCredito, "S", "smalldatetime") & ","
            SQL = SQL & SQLDate(VigenciaFinalLimiteCredito, "S", "smalldatetime") & ","
            SQL = SQL & aspas(IncluirIPISTLivroFiscalRJ) & ","
            SQL = SQL & aspas(AjusteUnidC220) & ","
            SQL = SQL & aspas(RevalidarNotasJaImportadasTSPED) & ","
            SQL = SQL & aspas(IgnorarZerosEsquerdaCodigoProduto) & ","
            SQL = SQL & aspas(CIAPCentroCusto) & ","
            SQL = SQL & aspas(CIAPDescricaoCusto) & ","
            SQL = SQL & aspas(LaudoGas55_CodigoProduto) & ","
            SQL = SQL & SQLDecimal(LaudoGas55_ReducaoICMS) & ","
            SQL = SQL & aspas(LaudoGas66_CodigoProduto) & ","
            SQL = SQL & SQLDecimal(LaudoGas66_ReducaoICMS) & ","
            SQL = SQL & aspas(ProdutoInsumoConsumoCreditoICMS) & ","
            SQL = SQL & aspas(DetalharR1011) & ","
            SQL = SQL & aspas(COD_AJ_APUR_51) & ","
            SQL = SQL & aspas(COD_AJ_APUR_52) & ","
            SQL = SQL & aspas(COD_AJ_APUR_53) & ","
            SQL = SQL & aspas(COD_AJ_APUR_54) & ","
            ' On a String, += appends exactly like SQL = SQL &.
            SQL += aspas(R1050_IND_AJ_BC) & ","
            SQL += aspas(R1050_IND_APROP) & ","
            SQL += aspas(R1050_NUM_REC) & ","
            SQL += aspas(R1050_INFO_COMPL) & ","
            ' The CNPJ opening and closing dates use the date type, unlike the smalldatetime
            ' fields above.
            SQL += SQLDate(DataAberturaCNPJ, "S", "date") & ","
            SQL += SQLDate(DataBaixaCNPJ, "S", "date") & ","
            SQL += aspas(TipoLeiauteK010) & ","
            SQL += aspas(NatRendPadraoR4080)
            SQL = SQL & ")"
            ' Runs the full insert on DB inside objTran. An error here goes to the catch blocks,
            ' which roll back objTran before anything has been written on DB2.
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' **************** PREPARA O INCLUIR NO RFDSISTEMA ****************'
            GDFELightCentralizador = "0"
            ' Reads the centralizer's GDFELight, with null read as 0. GDFELightCentralizador stays
            ' "0" when no centralizer row exists. It is later written unquoted into the GDFELight
            ' column, so it must hold a numeric literal.
            SQL = "select GDFELight = isnull(GDFELight,0)"
            SQL = SQL & " from TORROREXCentralizador (NOLOCK)"
            SQL += " where Identificacao = " & aspas(MySettingsIDCentralizador)
            cmd2.CommandText = SQL
            RS = cmd2.ExecuteReader
            ' Only the first row is read. The trimmed text of the value is kept, for example "1"
            ' for a light centralizer.
            If RS.Read Then
                GDFELightCentralizador = RS("GDFELight").ToString.Trim
            End If
            RS.Close()

            ' **************** FAZ O INCLUIR DESSA CAIXA ****************'
            Dim CaixaJaIncluida As Boolean
            ' Checks whether this centralizer already has a registration row for the inbox. The
            ' answer decides below between inserting a new row and only updating CNPJInterventor.
            ' This read runs on cmd2 inside objTran2.
            CaixaJaIncluida = False
            SQL = "select Identificacao from TORROREXCaixaEntrada"
            SQL = SQL & " where Centralizador = " & aspas(MySettingsIDCentralizador)
            SQL = SQL & " and Identificacao = " & aspas(Identificacao)
            cmd2.CommandText = SQL
            RS = cmd2.ExecuteReader
            If RS.Read Then
                CaixaJaIncluida = True
            End If
            RS.Close()

            ' These defaults apply when the centralizer is not light or its own inbox row is
            ' missing: empty dates and limits, 'N' for PRD, IMPC and NFC, and empty SPED settings.
            If Not CaixaJaIncluida Then
                Dim DataInicioEnvioXML As String
                Dim DataInicioEnvioECF As String
                Dim DataInicioEnvioNFCSAT As String
                Dim QtdeLimiteECF As String
                Dim QtdeLimiteXML As String
                Dim QtdeLimiteNFCSAT As String
                Dim QtdeLimitePDV As String
                Dim QtdeLimiteProdutos As String
                Dim StatusPRD As String = "N"
                Dim StatusVR As String = "N"
                Dim StatusPDV As String = "N"
                Dim NomeDatabaseSPED As String = ""
                Dim IPServidorSPED As String = ""
                DataInicioEnvioXML = ""
                DataInicioEnvioECF = ""
                DataInicioEnvioNFCSAT = ""
                QtdeLimiteECF = ""
                QtdeLimiteXML = ""
                QtdeLimiteNFCSAT = ""
                QtdeLimitePDV = ""
                QtdeLimiteProdutos = ""

                ' Val gives 0 for "0" or empty text, so only a nonzero GDFELight copies settings.
                ' The source row is the one whose Centralizador and Identificacao both equal the
                ' centralizer's own identifier.
                If Val(GDFELightCentralizador) <> 0 Then
                    ' SE FOR CENTRALIZADOR LIGHT PEGAR OS DADOS DA PRIMEIRA CAIXA
                    SQL = "select"
                    SQL = SQL & " DataInicioEnvioXML,"
                    SQL = SQL & " DataInicioEnvioECF,"
                    SQL = SQL & " DataInicioEnvioNFCSAT,"
                    SQL = SQL & " QtdeLimiteECF,"
                    SQL = SQL & " QtdeLimiteXML,"
                    SQL = SQL & " QtdeLimiteNFCSAT,"
                    SQL = SQL & " QtdeLimitePDV,"
                    SQL = SQL & " QtdeLimiteProdutos,"
                    SQL = SQL & " BAK,"
                    SQL = SQL & " NFE,"
                    SQL = SQL & " PRD,"
                    SQL = SQL & " IMPC,"
                    SQL = SQL & " NFC,"
                    SQL = SQL & " SPK,"
                    SQL = SQL & " IPServidorSPED,"
                    SQL = SQL & " NomeDatabaseSPED"
                    SQL = SQL & " from TORROREXCaixaEntrada"
                    SQL = SQL & " where Centralizador = " & aspas(MySettingsIDCentralizador)
                    SQL = SQL & " and Identificacao = " & aspas(MySettingsIDCentralizador)
                    cmd2.CommandText = SQL
                    RS = cmd2.ExecuteReader

                    ' If the source row exists, its dates, limits, module statuses and SPED server
                    ' settings replace the defaults. BAK, NFE and SPK are written back into this
                    ' object's fields. They change the registration row below and the object after
                    ' the call, but not the configuration row already inserted.
                    If RS.Read Then
                        DataInicioEnvioXML = RS("DataInicioEnvioXML").ToString.Trim
                        DataInicioEnvioECF = RS("DataInicioEnvioECF").ToString.Trim
                        DataInicioEnvioNFCSAT = RS("DataInicioEnvioNFCSAT").ToString.Trim
                        QtdeLimiteECF = RS("QtdeLimiteECF").ToString.Trim
                        QtdeLimiteXML = RS("QtdeLimiteXML").ToString.Trim
                        QtdeLimiteNFCSAT = RS("QtdeLimiteNFCSAT").ToString.Trim
                        QtdeLimitePDV = RS("QtdeLimitePDV").ToString.Trim
                        QtdeLimiteProdutos = RS("QtdeLimiteProdutos").ToString.Trim
                        ' Only an exact "S" gives True; this text is not trimmed. The PRD, IMPC
                        ' and NFC values read below are copied as trimmed text instead.
                        BAK = IIf(RS("BAK").ToString = "S", True, False)
                        NFE = IIf(RS("NFE").ToString = "S", True, False)
                        StatusPRD = RS("PRD").ToString.Trim
                        StatusVR = RS("IMPC").ToString.Trim
                        StatusPDV = RS("NFC").ToString.Trim
                        SPK = IIf(RS("SPK").ToString = "S", True, False)
                        NomeDatabaseSPED = RS("NomeDatabaseSPED").ToString.Trim
                        IPServidorSPED = RS("IPServidorSPED").ToString.Trim
                    End If
                    ' The reader is closed inside the light branch, so it is shut before cmd2 runs
                    ' the insert.
                    RS.Close()
                End If

                ' DataInclusao is taken from the local clock only to compute the signature
                ' deadline; the DataInclusao column itself is filled by the server's Getdate().
                ' The deadline is two days after now in year/month/day form, so an inclusion on
                ' the last day of a month gives a deadline in the next month.
                Dim DataInclusao As Date = Now
                Dim DataLimiteAssinatura As String
                DataLimiteAssinatura = Format(DataInclusao.AddDays(2), "yyyy/MM/dd")

                ' Registration row for the centralizer. As in the first insert, values are
                ' positional. The trailing comments '3, '11, '19 and '21 count columns to help
                ' keep both lists aligned.
                SQL = "insert into TORROREXCaixaEntrada ( "
                SQL = SQL & "Centralizador,"
                SQL = SQL & "Identificacao,"
                SQL = SQL & "Nome," '3
                SQL = SQL & "Endereco,"
                SQL = SQL & "Bairro,"
                SQL = SQL & "Nro,"
                SQL = SQL & "Complemento,"
                SQL = SQL & "CodigoCidade,"
                SQL = SQL & "Cidade,"
                SQL = SQL & "UF,"
                SQL = SQL & "CEP," '11
                SQL = SQL & "email,"
                SQL = SQL & "Telefone,"
                SQL = SQL & "IE,"
                SQL = SQL & "codigoacesso,"
                SQL = SQL & "GrupoEconomico,"
                SQL = SQL & "OptanteSimplesNacional,"
                SQL = SQL & "RegimeTributario,"
                SQL = SQL & "IndAtiv," '19
                SQL = SQL & "CLAS_ESTAB_IND,"
                SQL = SQL & "Contato," '21
                SQL = SQL & "CNAE,"
                SQL = SQL & "OBS,"
                SQL = SQL & "Status,"
                SQL = SQL & "TipoPagto,"
                SQL = SQL & "DataInclusao,"
                SQL = SQL & "DataInicioEnvioXML,"
                SQL = SQL & "DataInicioEnvioECF,"
                SQL = SQL & "DataInicioEnvioNFCSAT,"
                SQL = SQL & "QtdeLimiteECF,"
                SQL = SQL & "QtdeLimiteXML,"
                SQL = SQL & "DataLimiteAssinatura,"
                SQL = SQL & "QtdeLimiteNFCSAT,"
                SQL = SQL & "QtdeLimitePDV,"
                SQL = SQL & "UFProdutos,"
                SQL = SQL & "QtdeLimiteProdutos,"
                SQL = SQL & "ECF,"
                SQL = SQL & "NFE,"
                SQL = SQL & "BAK,"
                SQL = SQL & "PRD,"
                SQL = SQL & "GCD,"
                SQL = SQL & "IMPC,"
                SQL = SQL & "NFC,"
                SQL = SQL & "SPK,"
                SQL = SQL & "nfvc,"
                SQL = SQL & "nf1,"
                SQL = SQL & "GGET,"
                SQL = SQL & "SPED,"
                SQL = SQL & "TSPED,"
                SQL = SQL & "DefaulUsoNFEntrada,"
                SQL = SQL & "CNPJInterventor,"
                SQL = SQL & "CaixaEntradaBaseRelacionaProdu,"
                SQL = SQL & "OrigemCliente,"
                SQL = SQL & "NomeDatabaseSPED,"
                SQL = SQL & "IPServidorSPED,"
                SQL = SQL & "GDFELight"
                SQL = SQL & ") values ("
                ' The centralizer identifier comes first, then the inbox's own identity and
                ' address fields in the same order as the column list.
                SQL = SQL & aspas(MySettingsIDCentralizador) & ","
                SQL = SQL & aspas(Identificacao) & ","
                SQL = SQL & aspas(Nome) & ","
                SQL = SQL & aspas(Endereco) & ","
                SQL = SQL & aspas(Bairro) & ","
                SQL = SQL & aspas(Nro) & ","
                SQL = SQL & aspas(Complemento) & ","
                SQL = SQL & aspas(CodigoCidade) & ","
                SQL = SQL & aspas(Cidade) & ","
                SQL = SQL & aspas(UF) & ","
                SQL = SQL & aspas(CEP) & ","
                SQL = SQL & aspas(Email) & ","
                SQL = SQL & aspas(Telefone) & ","
                SQL = SQL & aspas(IE) & ","
                SQL = SQL & aspas(CodigoAcesso) & ","
                SQL = SQL & aspas(GrupoEconomico) & ","
                SQL = SQL & aspas(OptanteSimplesNacional) & ","
                SQL = SQL & aspas(RegimeTributario) & ","
                SQL = SQL & aspas(IndAtiv) & ","
                SQL = SQL & aspas(CLAS_ESTAB_IND) & ","
                SQL = SQL & aspas(Contato) & ","
                SQL = SQL & aspas(CNAE) & ","
                ' OBS is empty. Status 'A' makes the new row an active inbox, so it counts in
                ' QtdeCaixasCadastradas and is listed by PopulaGridGDFELight for Status 'A'.
                ' TipoPagto is 'C', and DataInclusao comes from the server clock.
                SQL = SQL & aspas("") & "," 'OBS
                SQL = SQL & aspas("A") & ","
                SQL = SQL & aspas("C") & ","
                SQL = SQL & "Getdate()" & ","

                ' Each copied start date becomes NULL when empty. Otherwise the text taken from
                ' the reader is parsed back with CDate and written as year/month/day. Text that
                ' CDate cannot parse raises an error that rolls both transactions back.
                If DataInicioEnvioXML.Trim.Length = 0 Then
                    SQL = SQL & "NULL,"
                Else
                    SQL = SQL & aspas(Format(CDate(DataInicioEnvioXML), "yyyy/MM/dd")) & ","
                End If

                If DataInicioEnvioECF.Trim.Length = 0 Then
                    SQL = SQL & "NULL,"
                Else
                    SQL = SQL & aspas(Format(CDate(DataInicioEnvioECF), "yyyy/MM/dd")) & ","
                End If

                If DataInicioEnvioNFCSAT.Trim.Length = 0 Then
                    SQL = SQL & "NULL,"
                Else
                    SQL = SQL & aspas(Format(CDate(DataInicioEnvioNFCSAT), "yyyy/MM/dd")) & ","
                End If

                ' The limits copied from the centralizer's inbox go through MyVal and are not
                ' quoted. The signature deadline is written as quoted text.
                SQL = SQL & MyVal(QtdeLimiteECF) & ","
                SQL = SQL & MyVal(QtdeLimiteXML) & ","
                SQL = SQL & aspas(DataLimiteAssinatura) & ","
                SQL = SQL & MyVal(QtdeLimiteNFCSAT) & ","
                SQL = SQL & MyVal(QtdeLimitePDV) & ","
                ' UFProdutos takes the inbox's own UF.
                SQL = SQL & aspas(UF) & ","
                SQL = SQL & MyVal(QtdeLimiteProdutos) & ","
                ' ECF follows this object's flag. NFE, BAK and SPK hold the values copied from the
                ' centralizer's inbox when that centralizer is light.
                SQL = SQL & aspas(IIf(ECF = True, "S", "N")) & ","
                SQL = SQL & aspas(IIf(NFE = True, "S", "N")) & ","
                SQL = SQL & aspas(IIf(BAK = True, "S", "N")) & ","
                ' PRD, IMPC and NFC take the status text copied from the centralizer's inbox, or
                ' 'N' by default. GCD is always 'N'.
                SQL = SQL & aspas(StatusPRD) & ","
                SQL = SQL & aspas("N") & ","
                SQL = SQL & aspas(StatusVR) & ","
                SQL = SQL & aspas(StatusPDV) & ","
                SQL = SQL & aspas(IIf(SPK = True, "S", "N")) & ","
                ' nfvc, nf1, GGET, SPED and TSPED are always 'N' in the registration row, even
                ' when the configuration row above set nfvc or nf1 to 'S'.
                SQL = SQL & aspas("N") & ","
                SQL = SQL & aspas("N") & ","
                SQL = SQL & aspas("N") & ","
                SQL = SQL & aspas("N") & ","
                SQL = SQL & aspas("N") & ","
                ' DefaulUsoNFEntrada '1', empty CNPJInterventor and
                ' CaixaEntradaBaseRelacionaProdu, and OrigemCliente 'I' are fixed values here.
                ' CNPJInterventor is taken from the object only on the update path.
                SQL = SQL & aspas("1") & ","
                SQL = SQL & aspas("") & ","
                SQL = SQL & aspas("") & ","
                SQL = SQL & aspas("I") & ","
                SQL = SQL & aspas(NomeDatabaseSPED) & ","
                SQL = SQL & aspas(IPServidorSPED) & ","
                ' GDFELight copies the centralizer's value unquoted and closes the values list.
                SQL = SQL & GDFELightCentralizador & ")"
            Else
                ' An existing registration keeps all its columns except CNPJInterventor, which is
                ' refreshed from this object.
                SQL = "update TORROREXCaixaEntrada set "
                SQL = SQL & "CNPJInterventor = " & aspas(CNPJInterventor)
                SQL = SQL & " where Centralizador = " & aspas(MySettingsIDCentralizador)
                SQL = SQL & " and Identificacao = " & aspas(Identificacao)
            End If

            ' Runs either the insert or the update on DB2 inside objTran2.
            cmd2.CommandText = SQL
            cmd2.ExecuteNonQuery()

            ' objTran is set to Nothing right after its commit. If objTran2.Commit then fails, the
            ' catch blocks do not call Rollback on a transaction that has already committed. The
            ' two commits are separate, so in that case the DB rows stay while the DB2 changes are
            ' rolled back.
            objTran.Commit()
            objTran = Nothing
            objTran2.Commit()

            ' Closing here and again in Finally causes no error, because each close checks the
            ' state first.
            If DB.State = ConnectionState.Open Then DB.Close()
            If DB2.State = ConnectionState.Open Then DB2.Close()

        Catch ex As OleDb.OleDbException
            ' Database errors roll back whichever transactions were begun and show the provider's
            ' message with the database prefix. They then leave through Fim, so the result stays
            ' False.
            Dim errOle As OleDb.OleDbException
            errOle = ex
            Dim msgerro As String = errOle.Message
            ' objTran is Nothing when the failure came before BeginTransaction or after its
            ' commit; Rollback is skipped in both cases.
            If Not (objTran Is Nothing) Then
                objTran.Rollback()
            End If
            If Not (objTran2 Is Nothing) Then
                objTran2.Rollback()
            End If
            MsgBox("Aviso do Banco de Dados: " & msgerro, MsgBoxStyle.Critical, "MENSAGEM")
            ' VB labels ignore case, so fim reaches Fim. Leaving a Catch by GoTo still runs
            ' Finally first.
            GoTo fim
        Catch ex As Exception
            ' Any other error, including the validation exceptions thrown above, takes the same
            ' rollback path but shows only its own message.
            Dim errGeneral As Exception
            errGeneral = ex
            Dim msgerro As String = errGeneral.Message
            If Not (objTran Is Nothing) Then
                objTran.Rollback()
            End If
            If Not (objTran2 Is Nothing) Then
                objTran2.Rollback()
            End If
            MsgBox(msgerro, MsgBoxStyle.Critical, "MENSAGEM")
            GoTo fim
        Finally
            ' On every path, this closes a reader left open when an error struck during a read,
            ' then closes both connections.
            If Not (RS Is Nothing) AndAlso Not RS.IsClosed Then RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
            If DB2.State = ConnectionState.Open Then DB2.Close()
        End Try
        ' Reached only when the Try block completed, after both commits.
        IncluirRegistro = True
Fim:
    End Function

End Class

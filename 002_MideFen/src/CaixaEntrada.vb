' Keeps a large set of public settings fields (registration details, tax rules, adjustment codes
' and accounting-posting accounts) beside two OLE DB connections with their commands. The
' constructor only stores the two connection strings and binds each command to its own connection.
' It opens neither connection, so DB or DB2 must be opened before cmd or cmd2 runs. Nearly all
' String settings start as an empty string, and every Boolean field starts as False. A fresh
' instance therefore reads as blank values rather than Nothing until something assigns them.
Imports System.Data.OleDb

Imports System.Net.Mail

Imports Ionic.Utils.Zip

Imports System.Windows
Imports System.Windows.Forms

Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates

Imports MideFen.CryptoGenerator
Imports MideFen.RalvaNia

Imports Microsoft.Office.Interop.Excel

Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Spreadsheet
Partial Public Class CaixaEntrada

    ''' <summary>
    ''' Each instance creates its own TORROREXMonitorFuncoes, so nothing in it is shared between
    ''' instances through this field.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' DB, cmd and objTran form one group. An OleDbCommand may only be given a transaction that
    ''' belongs to its own connection, so objTran can only be paired with cmd on DB. These members
    ''' are Public, so code outside the class can open DB, run cmd or start objTran directly.
    ''' </summary>
    Public DB As New OleDbConnection, cmd As New OleDbCommand, objTran As OleDbTransaction
    ''' <summary>
    ''' A second, private connection group. The same pairing rule holds: objTran2 goes only with
    ''' cmd2 on DB2. Work done through DB2 commits or rolls back independently of objTran on DB.
    ''' </summary>
    Private DB2 As New OleDbConnection, cmd2 As New OleDbCommand, objTran2 As OleDbTransaction
    ''' <summary>
    ''' dtAdapter is created here without a SelectCommand or connection. Any Fill through it needs
    ''' one assigned first. DataSet is one shared instance, so tables filled into it stay there
    ''' until they are removed or cleared.
    ''' </summary>
    Private DataSet As New DataSet, dtAdapter As New OleDbDataAdapter
    ''' <summary>
    ''' An OLE DB connection allows only one open data reader at a time. While RS is open on a
    ''' connection, other commands on that same connection fail until RS is closed, although the
    ''' other connection stays usable.
    ''' </summary>
    Private RS As OleDbDataReader
    ''' <summary>
    ''' Shared SQL text buffer, starting empty. Any method that sets it overwrites whatever text the
    ''' previous method left there.
    ''' </summary>
    Private SQL As String = ""

    ''' <summary>
    ''' Starts False. Only code that explicitly sets it changes it for this instance.
    ''' </summary>
    Public ModoSilencioso As Boolean = False

    ''' <summary>
    ''' Identification and name data held as plain strings. Empty text, not Nothing, is the "not
    ''' loaded" value, so emptiness checks must test for "".
    ''' </summary>
    Public Identificacao As String = "", CodigoAcesso As String = "", Nome As String = "", FlagAjustePerdaMesPosterior As String = ""
    Public Endereco As String = "", Bairro As String = "", CodigoCidade As String = "", Cidade As String = "", UF As String = "", CEP As String = "", Telefone As String = "", Contato As String = "", NomeRegraConversaoICMS As String = "", NomeRegraConversaoIPI As String = "", NomeRegraConversaoPISCOFINS As String = ""
    Public RegraConversaoCadProdutos As String = "", RegraConversaoCadProdutosSaida As String = "", AssumirZerosPLU As String = "", AliqPISDefault As String = "", AliqCOFINSDefault As String = ""
    Public CodigoCidadeCaixaEntrada As String = "", Nro As String = "", Complemento As String = ""
    ''' <summary>
    ''' Dates such as DataAberturaCNPJ are kept as text, so parsing and format rules are left to
    ''' whatever reads them.
    ''' </summary>
    Public IE As String = "", CNAE As String = "", DataAberturaCNPJ As String = "", DataBaixaCNPJ As String = ""
    Public UsuarioSefaz As String = "", SenhaSefaz As String = "", CategoriaUsuarioSefaz As String = "", ChaveConsultaSATSefaz As String = ""
    Public CodigoServicoISS As String = "", InscricaoMunicipal As String = "", SerieRPS As String = ""
    Public CFOPIsentasTrib As String = "", CFOPSubs As String = ""
    ''' <summary>
    ''' These day limits are Strings. Numeric use needs a conversion, and converting the default ""
    ''' with CInt or CDbl throws InvalidCastException, so a value must be assigned before any
    ''' arithmetic.
    ''' </summary>
    Public LimiteDiasManifestValidEstadual As String = "", LimiteDiasManifestValidInterEstadual As String = "", DiasManifestNRealizadaEstadual As String = "", DiasManifestNRealizadaInterEstadual As String = ""
    Public GrupoEconomico As String = "", CaixaEntradaBaseRelacionaProduto As String = "", CaixaEntradaBaseRelacionaProdutoOld As String = "", LogAlteracao As String = ""
    Public ColunasTabela As String = True, CertificadoSubject As String = "", CertificadoSerial As String = ""
    Public Suframa As String = "", Perfil As String = "", IndAtiv As String = "", CLAS_ESTAB_IND As String = "", IndAtivSPEDFederal As String = "", IndAtivAnexo As String = ""
    Public CodIncTrib As String = "", IndAproCred As String = "", CodTipoCont As String = "", CodContribuicao As String = "", DefaulUsoNFEntrada As String = "", OptanteSimplesNacional As String = "", RegimeTributario As String = ""
    ''' <summary>
    ''' Boolean fields here and below have no initializer. They take the language default False, so
    ''' an unset flag behaves exactly like one switched off.
    ''' </summary>
    Public FlagCod9999 As Boolean
    Public ObrigatorioProdutoValidacao As Boolean, ImportarAutomaticoNoErroValidacao As Boolean
    Public Manifestacao As Boolean, ObrigatorioDigitarDataApuracao As Boolean, ObrigatorioValidarDuplicata As Boolean, BloqueiaSemGNRE As Boolean, BloqueiaProdutorRural As Boolean
    Public BloqueiaSemReferenciada As Boolean, RegimeBenefEspICMS As Boolean, IntervencaoCSTProduto As Boolean, RegraCestaBasicaRJ As Boolean, GeraCreditoCombustivel As Boolean, CentralizaValores As Boolean, ApuracaoCentralizada As Boolean
    ''' <summary>
    ''' UltNSURec and UltNSURecCTE hold NSU values as text. Because they are strings, comparing two
    ''' of them orders them character by character, not numerically: "9" sorts after "10".
    ''' </summary>
    Public VinculaManifestacaoValidacao As String = "", UltNSURec As String = "", UltNSURecCTE As String = "", Obs As String = "", Email As String = "", BlocoP As Boolean, CriterioPeriodoCalculoBlocoG As String = "", VigenciaCIAPDe As String = "", VigenciaCIAPAte As String = ""
    Public COD_ATIV_ECON As String = "", CodigoGenericoNFServico As String = "", CodigoGenericoNFServicoContratado As String = "", CodigoGenericoCTEOS As String = ""
    Public IgnorarSPEDSefaz As Boolean, IgnoraLMC As Boolean, LiminarEnergia As Boolean, flagGeraNCM_Branco_TipoItemUsoConsumo As Boolean, IntervencaoFatorConversaoXML As Boolean, IntervencaoCFOPTipoItem As Boolean
    Public IntervencaoCFOPTipoItemSaida As Boolean, IntervencaoValorContabilDiferente As Boolean, IntervencaoAtividadeEmBranco As Boolean
    Public IntervencaoIEParticipanteDivergeIEXML As Boolean, IntervencaoTamanhoIEParticipanteDivergenteUF As Boolean
    Public Assumir70_PisCofins_ProdutorRural As Boolean, AssumirCNPJPLU As Boolean, NaoAplicarMateriaPrima0002 As Boolean, RelacionarProdutoPeloEAN As Boolean, ConsiderarIPInoPISCOFINS As Boolean, IntervensaoEmissaoPropriaICMS As Boolean, IntervensaoEmissaoPropriaPISCOFINS As Boolean
    ''' <summary>
    ''' DataRegimeEspecialICMS2 is a date held as a string next to the related Boolean flags, so
    ''' reading it as a date needs explicit parsing.
    ''' </summary>
    Public RegimeEspecialICMS As Boolean, RegimeEspecialICMSDePara As Boolean, RegimeEspecialICMS2 As Boolean, DataRegimeEspecialICMS2 As String = ""
    Public Ativo As Boolean, ECF As Boolean, NFVC As Boolean, NF1 As Boolean, NFE As Boolean, BAK As Boolean, INTE As Boolean, TORROREXWeb As Boolean, TSPED As Boolean, SPK As Boolean, GCD As Boolean
    ''' <summary>
    ''' These six fields form one group describing a single party. Each field defaults to ""
    ''' independently, so a partly filled group is possible.
    ''' </summary>
    Public CNPJInterventor As String = "", NomeInterventor As String = "", IEInterventor As String = "", IMInterventor As String = "", EnderecoInterventor As String = "", UFInterventor As String = ""
    Public Notificacao As Boolean, TipoArmazenagemECF As String = ""
    Public Dt_vencimento As String = "", Cod_Receita As String = "", COD_CTA As String = "", NroFabricacao As String = ""
    ''' <summary>
    ''' COD_AJ_APUR_11 through COD_AJ_APUR_54 are 44 separate fields rather than an array. The
    ''' numbering starts at 11, not 1, and code reaching them by number must name each field
    ''' explicitly.
    ''' </summary>
    Public NSerieSAT As String = "", RelacionarProdutosNaoCadastrados As String = "", ImportarNotasBarradasProxDiaUtil As String = "", COD_AJ_APUR_11 As String = "", COD_AJ_APUR_12 As String = "", COD_AJ_APUR_13 As String = "", COD_AJ_APUR_15 As String = "", COD_AJ_APUR_16 As String = "", COD_AJ_APUR_17 As String = "", COD_AJ_APUR_18 As String = "", COD_AJ_APUR_19 As String = "", COD_AJ_APUR_20 As String = ""
    Public COD_AJ_APUR_21 As String = "", COD_AJ_APUR_22 As String = "", COD_AJ_APUR_23 As String = "", COD_AJ_APUR_24 As String = "", COD_AJ_APUR_25 As String = "", COD_AJ_APUR_26 As String = "", COD_AJ_APUR_27 As String = "", COD_AJ_APUR_28 As String = "", COD_AJ_APUR_29 As String = "", COD_AJ_APUR_30 As String = ""
    Public COD_AJ_APUR_31 As String = "", COD_AJ_APUR_32 As String = "", COD_AJ_APUR_33 As String = "", COD_AJ_APUR_34 As String = "", COD_AJ_APUR_35 As String = "", COD_AJ_APUR_36 As String = "", COD_AJ_APUR_37 As String = "", COD_AJ_APUR_38 As String = "", COD_AJ_APUR_39 As String = "", COD_AJ_APUR_40 As String = ""
    Public COD_AJ_APUR_41 As String = "", COD_AJ_APUR_42 As String = "", COD_AJ_APUR_43 As String = "", COD_AJ_APUR_44 As String = "", COD_AJ_APUR_45 As String = "", COD_AJ_APUR_46 As String = "", COD_AJ_APUR_47 As String = "", COD_AJ_APUR_48 As String = "", COD_AJ_APUR_49 As String = "", COD_AJ_APUR_50 As String = ""
    ''' <summary>
    ''' The sequence ends at COD_AJ_APUR_54. The remaining fields on this line are separate codes
    ''' and a divergence value kept as text.
    ''' </summary>
    Public COD_AJ_APUR_51 As String = "", COD_AJ_APUR_52 As String = "", COD_AJ_APUR_53 As String = "", COD_AJ_APUR_54 As String = "", CodRecM205_08 As String = "", CodRecM205_12 As String = "", CodRecM605_08 As String = "", CodRecM605_12 As String = "", VL_PADRAO_DIVERGENCIA As String = ""
    ''' <summary>
    ''' The inclusion and deduction settings are strings, not Booleans, so callers must compare them
    ''' against stored text. Each Vigencia field bounds a period as text: Inicial/Final for Saidas
    ''' and for Entradas.
    ''' </summary>
    Public IncluirSTLivroFiscal As String = "", DeduzirICMSdePisConfins As String = "", DeduzirICMSdePisConfinsSaidas As String = "", DeduzirICMSdePisConfinsEntradas As String = "", DeduzirICMSdePisConfinsApuracao As String = "", DeduzirICMSdePisConfins_VigenciaInicialSaidas As String = "", DeduzirICMSdePisConfins_VigenciaFinalSaidas As String = "", DeduzirICMSdePisConfins_VigenciaInicialEntradas As String = "", DeduzirICMSdePisConfins_VigenciaFinalEntradas As String = ""
    Public ExclusaoICMSEntradasXML As String = "", DeduzirICMSdePisConfinsNFESaidas As String = "", DeduzirICMSdePisConfinsSATNFC As String = "", DeduzirICMSdePisConfinsECF As String = ""
    Public DeduzirICMSdePisConfinsNFEEntradas As String = "", DeduzirICMSdePisConfinsDevolucoesEntradas As String = "", DeduzirICMSdePisConfinsDevolucoesSaidas As String = "", DeduzirICMSdePisConfinsCTESaidas As String = ""
    Public LimparCod_CTA As String = "", ConsiderarComoMatrizFederal As String = "", GerarCadastroTipoItemDefault As String = "", SATComVisaoXML As String = "", DesconsideraRateio As String = "", GerarEstornoDevulucaoVendas As String = "", BasePisCofinsXML As String = "", BasePisCofinsXMLSaidas As String = "", ConsideraBaseComoReceita As String = "", IgnoraRegraImportacao As String = ""
    Public DateDiffUFEstaduais As String = "", DateDiffUFInterEstaduais As String = ""
    ''' <summary>
    ''' Posting fields follow a repeating group of four: debit account, credit account, history, and
    ''' complement. This line has five groups (TotalCreditos, TotalDebitos, TotalRecolher,
    ''' TotalCompensar, F100), so 5 × 4 = 20 fields.
    ''' </summary>
    Public ContaContabilDebitoICMSTotalCreditos As String = "", ContaContabilCreditoICMSTotalCreditos As String = "", HistoricoICMSTotalCreditos As String = "", ComplementoHistoricoPadraoICMSTotalCreditos As String = "", ContaContabilDebitoICMSTotalDebitos As String = "", ContaContabilCreditoICMSTotalDebitos As String = "", HistoricoICMSTotalDebitos As String = "", ComplementoHistoricoPadraoICMSTotalDebitos As String = "", ContaContabilDebitoICMSTotalRecolher As String = "", ContaContabilCreditoICMSTotalRecolher As String = "", HistoricoICMSTotalRecolher As String = "", ComplementoHistoricoPadraoICMSTotalRecolher As String = "", ContaContabilDebitoICMSTotalCompensar As String = "", ContaContabilCreditoICMSTotalCompensar As String = "", HistoricoICMSTotalCompensar As String = "", ComplementoHistoricoPadraoICMSTotalCompensar As String = "", ContaContabilDebitoICMSF100 As String = "", ContaContabilCreditoICMSF100 As String = "", HistoricoICMSF100 As String = "", ComplementoHistoricoPadraoICMSF100 As String = ""
    ''' <summary>
    ''' Same four-field pattern for IPI, with four groups (TotalCreditos, TotalDebitos,
    ''' TotalRecolher, TotalCompensar), so 16 fields.
    ''' </summary>
    Public ContaContabilDebitoIPITotalCreditos As String = "", ContaContabilCreditoIPITotalCreditos As String = "", HistoricoIPITotalCreditos As String = "", ComplementoHistoricoPadraoIPITotalCreditos As String = "", ContaContabilDebitoIPITotalDebitos As String = "", ContaContabilCreditoIPITotalDebitos As String = "", HistoricoIPITotalDebitos As String = "", ComplementoHistoricoPadraoIPITotalDebitos As String = "", ContaContabilDebitoIPITotalRecolher As String = "", ContaContabilCreditoIPITotalRecolher As String = "", HistoricoIPITotalRecolher As String = "", ComplementoHistoricoPadraoIPITotalRecolher As String = "", ContaContabilDebitoIPITotalCompensar As String = "", ContaContabilCreditoIPITotalCompensar As String = "", HistoricoIPITotalCompensar As String = "", ComplementoHistoricoPadraoIPITotalCompensar As String = ""
    ''' <summary>
    ''' Same four-field pattern with the ICMSST prefix and the same four totals, again 16 fields.
    ''' </summary>
    Public ContaContabilDebitoICMSSTTotalCreditos As String = "", ContaContabilCreditoICMSSTTotalCreditos As String = "", HistoricoICMSSTTotalCreditos As String = "", ComplementoHistoricoPadraoICMSSTTotalCreditos As String = "", ContaContabilDebitoICMSSTTotalDebitos As String = "", ContaContabilCreditoICMSSTTotalDebitos As String = "", HistoricoICMSSTTotalDebitos As String = "", ComplementoHistoricoPadraoICMSSTTotalDebitos As String = "", ContaContabilDebitoICMSSTTotalRecolher As String = "", ContaContabilCreditoICMSSTTotalRecolher As String = "", HistoricoICMSSTTotalRecolher As String = "", ComplementoHistoricoPadraoICMSSTTotalRecolher As String = "", ContaContabilDebitoICMSSTTotalCompensar As String = "", ContaContabilCreditoICMSSTTotalCompensar As String = "", HistoricoICMSSTTotalCompensar As String = "", ComplementoHistoricoPadraoICMSSTTotalCompensar As String = ""
    ''' <summary>
    ''' For PIS the groups are CredDescApurPer and CredDescApurAnt, each with debit account, credit
    ''' account, HistoricoCredito and complement: 2 × 4 = 8 fields.
    ''' </summary>
    Public ContaContabilDebitoPISCredDescApurPer As String = "", ContaContabilCreditoPISCredDescApurPer As String = "", HistoricoCreditoPISCredDescApurPer As String = "", ComplementoHistoricoPISCredDescApurPer As String = "", ContaContabilDebitoPISCredDescApurAnt As String = "", ContaContabilCreditoPISCredDescApurAnt As String = "", HistoricoCreditoPISCredDescApurAnt As String = "", ComplementoHistoricoPISCredDescApurAnt As String = ""
    ''' <summary>
    ''' COFINS mirrors the PIS fields on the line above one for one. A change to one set's naming or
    ''' use usually needs the same change in the other.
    ''' </summary>
    Public ContaContabilDebitoCOFINSCredDescApurPer As String = "", ContaContabilCreditoCOFINSCredDescApurPer As String = "", HistoricoCreditoCOFINSCredDescApurPer As String = "", ComplementoHistoricoCOFINSCredDescApurPer As String = "", ContaContabilDebitoCOFINSCredDescApurAnt As String = "", ContaContabilCreditoCOFINSCredDescApurAnt As String = "", HistoricoCreditoCOFINSCredDescApurAnt As String = "", ComplementoHistoricoCOFINSCredDescApurAnt As String = ""

    Public PresuncaoIRPJComercio As String = "", PresuncaoIRPJServico As String = "", PresuncaoCSLL As String = "", PermiteCalculoInventario As String = "", CContabilInventario As String = ""
    ''' <summary>
    ''' CreditoOutorgado and LimiteCredito each carry their own initial and final vigencia strings,
    ''' so the two periods are set and checked separately.
    ''' </summary>
    Public CreditoOutorgado As String = "", VigenciaInicialCreditoOutorgado As String = "", VigenciaFinalCreditoOutorgado As String = "", LimiteCredito As String = "", VigenciaInicialLimiteCredito As String = "", VigenciaFinalLimiteCredito As String = ""
    ''' <summary>
    ''' All settings on this line are Strings defaulting to "". This includes yes/no style options,
    ''' which are therefore compared as text.
    ''' </summary>
    Public IncluirIPISTLivroFiscalRJ As String = "", AjusteUnidC220 As String = "", RevalidarNotasJaImportadasTSPED As String = "", IgnorarZerosEsquerdaCodigoProduto As String = "", CpfResponsavel As String = "", NomeResponsavel As String = "", EMailResponsavel As String = "", CodigoUsuario As String = "", CodigoContribuinte As String = "", CIAPCentroCusto As String = "", CIAPDescricaoCusto As String = "", DetalharR1011 As String = "", LaudoGas55_CodigoProduto As String = "", LaudoGas55_ReducaoICMS As String = "", LaudoGas66_CodigoProduto As String = "", LaudoGas66_ReducaoICMS As String = "", SeparaDAS As String = "", FatorR As String = "", CPFResponsavelSimplesNacional As String = "", CodigoAcessoSimplesNacional As String = "", ProdutoInsumoConsumoCreditoICMS As String = ""
    ''' <summary>
    ''' UusarioAlteracao and DatahoraAlteracao are stored as text like the other fields. Nothing in
    ''' this constructor fills them.
    ''' </summary>
    Public UusarioAlteracao As String = "", DatahoraAlteracao As String = ""

    ''' <summary>
    ''' The four R1050 fields are grouped by their shared prefix and all default to "".
    ''' </summary>
    Public R1050_IND_AJ_BC As String = "", R1050_IND_APROP As String = "", R1050_NUM_REC As String = "", R1050_INFO_COMPL As String = ""

    Public TipoLeiauteK010 As String = "", NatRendPadraoR4080 As String = ""

    ''' <summary>
    ''' Parameter order is the reverse of the field order. The first argument becomes DB2's
    ''' connection string and the second becomes DB's, so swapping them at a call site points each
    ''' command at the other database.
    ''' </summary>
    Public Sub New(ByVal MySettingsConnectionStringDB2 As String, ByVal MySettingsConnectionStringDB As String)

        ' Only the connection string is set; the connection stays closed. Opening is left to the
        ' caller or to later methods.
        DB.ConnectionString = MySettingsConnectionStringDB
        ' Binding cmd to DB here means code later only needs to set CommandText before executing.
        cmd.Connection = DB

        DB2.ConnectionString = MySettingsConnectionStringDB2
        ' cmd2 is bound to DB2 in the same way. The adapter, reader and transactions stay
        ' unassigned after construction.
        cmd2.Connection = DB2

    End Sub

End Class

' Holds one product record as public string fields and builds the empty DataTable layouts used for
' product data. The constructor stores three connection strings and binds the shared command to
' the shared OleDbConnection, so any query run through cmd goes through DB. Both layout builders
' clear the shared DataSet and then add a single table named TabProdutos, so only the layout built
' last exists at a time. Column MaxLength values cap the length of each stored string, and
' assigning a longer one raises an exception.
Imports MideFen.TORROREXContador
Imports System.Data.OleDb
Imports TORROREXCripto.Cripto
Imports RalvaNia.WSMonitor

Partial Public Class Produtos
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Every method of the instance shares this connection through cmd. The constructor sets no
    ''' connection string on it, so one has to be assigned before Open can succeed.
    ''' </summary>
    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    ''' <summary>
    ''' Declared without a value, so it stays Nothing until a transaction is begun and assigned.
    ''' </summary>
    Dim objTran As OleDbTransaction
    ''' <summary>
    ''' Holds at most one table at a time, because both layout builders clear Tables before adding
    ''' TabProdutos.
    ''' </summary>
    Dim DataSet As New DataSet
    Dim RS As OleDbDataReader
    Dim SQL As String

    ''' <summary>
    ''' These start empty and are filled only by the constructor, so an empty argument leaves the
    ''' matching string empty.
    ''' </summary>
    Private ConnectionStringSPED As String = ""
    Private ConnectionStringCENTRALIZADOR As String = ""
    Private ConnectionStringMYGASGER As String = ""

    ''' <summary>
    ''' The parameter order is MYGASGER, CENTRALIZADOR, SPED, which differs from the field
    ''' declaration order. All three are plain strings, so swapped arguments compile and are stored
    ''' under the wrong names without any error.
    ''' </summary>
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String)
        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        ' Binding once here lets every later command on cmd use DB without setting Connection
        ' again. Replacing the DB object afterwards would leave cmd pointing at the old
        ' connection.
        cmd.Connection = DB
    End Sub

 
    Public MySettingsUsuarioLogin As String = ""
    'Classe Tabela do mygasger_produtos
    Public Produto As String = ""
    ''' <summary>
    ''' Every record value, including amounts, rates, flags and validity bounds, is held as a string
    ''' defaulting to empty. An unset field therefore reads as "" rather than Nothing, and any
    ''' arithmetic needs an explicit conversion.
    ''' </summary>
    Public Apelido As String = ""
    Public ValorRefVenda As String = ""
    Public QtdeUnitICMSValorPauta As String = ""
    Public ProdutoRegistroSped As String = ""
    Public CB As String = ""
    Public TipoItem As String = ""
    Public Descricao As String = ""
    Public DescricaoFiscal As String = ""
    Public ContaContabil As String = ""
    Public ContaContabilEntradas As String = ""
    Public Capitulo As String = ""
    Public ItemNCM As String = ""
    Public CodigoServico As String = ""
    Public CodigoServicoPrestados As String = ""
    Public OrigemMercadoria As String = ""
    Public GeneroItem As String = ""
    Public UnidadeEstoque As String = ""
    Public UnidadeComercial As String = ""
    Public FatorConvComercial As String = ""
    Public ProdutoReferencialSPED As String = ""
    Public ArmazemSped As String = ""
    Public FlagCombustivel As String = ""
    Public BloqueadoImpSPED As String = ""
    Public ProdutoEssencial As String = ""
    Public ProdutoInsumoConsumoCreditoICMS As String = ""
    Public BeneficioEspecial As String = ""
    Public cProdANP As String = ""
    Public FormulacaoDireta As String = ""
    Public Desativado As String = ""
    Public NaoSincBuffer As String = ""
    Public IgnorarDivergICMS As String = ""

    Public IndicadorPropriedade As String = ""
    Public CnpjCpfPropriedade As String = ""
    Public EX_IPI As String = ""
    Public FlagGenerico As String = ""
    Public FlagControlaEstoque As String = ""
    Public Departamento As String = ""
    Public Setor As String = ""
    Public Grupo As String = ""
    Public SubGrupo As String = ""
    Public Familia As String = ""
    Public VigenciaInicio As String = ""
    Public VigenciaFinal As String = ""
    Public CSTIpi As String = ""
    Public IPI As String = ""
    Public cEnq As String = ""
    Public ValorIPIPauta As String = ""
    Public IndicadorApuracaoIPI As String = ""
    Public LeiIPI As String = ""
    Public CSTPis As String = ""
    Public CSTPisSaida As String = ""
    Public LRealPISAliq As String = ""
    Public LRealPISAliqSaida As String = ""
    Public LRealPISValor As String = ""
    Public LRealPISMonofasico As String = ""
    Public LPresPISAliq As String = ""
    Public LPresPISValor As String = ""
    Public LPresPISMonofasico As String = ""
    Public LeiPIS As String = ""
    Public NatRecPIS As String = ""
    Public NatRecPIS0 As String = ""
    Public CSTCofins As String = ""
    Public CSTCofinsSaida As String = ""
    Public LRealCOFINSAliq As String = ""
    Public LRealCOFINSAliqSaida As String = ""
    Public LRealCOFINSValor As String = ""
    Public LRealCOFINSMonofasico As String = ""
    Public LPresCOFINSAliq As String = ""
    Public LPresCOFINSValor As String = ""
    Public LPresCOFINSMonofasico As String = ""
    Public LeiCOFINS As String = ""
    Public NatRecCOFINS As String = ""
    Public NatRecCOFINS0 As String = ""
    Public UnidPISCofins As String = ""
    Public ICMSPauta As String = ""
    Public ValorICMSPauta As String = ""
    Public LeiICMSPauta As String = ""
    Public CSTPisLP As String = ""
    Public CSTPisSaidaLP As String = ""
    Public CSTCofinsLP As String = ""
    Public CSTCofinsSaidaLP As String = ""

    Public NCM As String = ""

    Public UsoNFEntrada As String = ""

    ''' <summary>
    ''' A Boolean that is not initialised, so it starts False.
    ''' </summary>
    Public modoBackground As Boolean

    Public NomeDatabaseSPEDOrigem As String = ""
    Public TSPED As String = ""

    Public PRD As String = ""

    Public msgErroEAN As String = ""

    ''' <summary>
    ''' Starts False, so the record-level default is not restricted to active items.
    ''' </summary>
    Public SomenteAtivos As Boolean = False
    Public TextoMotivo As String = ""

    Public FlagJaUsadoSPED As String = ""
    Public OrigemProcesso As String = ""
    Public StatusParaSolicitacao As String = "P" 'P = Pendente / A = Aprovado / R = Recusado
    Public CaixaEntrada As String = ""
    Public CaixaEntradaUF As String = ""

#Region "Criar estrutura da tabela"
    ''' <summary>
    ''' Builds a TabProdutos layout that combines product identification, per-UF ICMS columns and
    ''' federal PIS/COFINS columns. It has no ValorRefVenda, EX_IPI or flag columns.
    ''' </summary>
    Private Sub CriarEstruturaTabelaProdutosSimplesClientesSemrevisao()

        DataSet.Tables.Clear()

        Dim TabSQL As New DataTable("TabProdutos")
        ' Rows are read and written by column name, so names such as the lowercase capitulo and
        ' item must match exactly what fills or reads the rows.
        TabSQL.Columns.Add("cnpjcpfMandatorio").MaxLength = 14

        TabSQL.Columns.Add("Produto").MaxLength = 25
        TabSQL.Columns.Add("CB").MaxLength = 14
        TabSQL.Columns.Add("Apelido").MaxLength = 30
        TabSQL.Columns.Add("Descricao").MaxLength = 120
        TabSQL.Columns.Add("DescricaoFiscal").MaxLength = 29
        TabSQL.Columns.Add("UnidadeEstoque").MaxLength = 6
        TabSQL.Columns.Add("TipoItem").MaxLength = 2
        TabSQL.Columns.Add("GeneroItem").MaxLength = 2
        TabSQL.Columns.Add("capitulo").MaxLength = 4
        TabSQL.Columns.Add("item").MaxLength = 4

        TabSQL.Columns.Add("UnidadeComercial").MaxLength = 20
        ' The same column allows 12 characters in CriarEstruturaTabela. A 10-character value fits
        ' that layout but raises an exception in this one.
        TabSQL.Columns.Add("FatorConvComercial").MaxLength = 9

        ' Unlike the other layout, this one uses the name ContaContabil rather than
        ' ContaContabilSaidas. ContaContabilEntradas is limited to 20 characters here instead of
        ' 255.
        TabSQL.Columns.Add("ContaContabil").MaxLength = 20
        TabSQL.Columns.Add("ContaContabilEntradas").MaxLength = 20

        TabSQL.Columns.Add("IndicadorPropriedade").MaxLength = 1


        TabSQL.Columns.Add("ArmazemSped").MaxLength = 2

        ' UF and the Sefaz validity bounds are plain text columns. The 10-character limit means
        ' any date must already be formatted as text of that length or shorter.
        TabSQL.Columns.Add("UF").MaxLength = 2
        TabSQL.Columns.Add("SefazVigenciaInicio").MaxLength = 10
        TabSQL.Columns.Add("SefazVigenciaFinal").MaxLength = 10

        ' The ICMS columns come in three parallel groups of nine. The first is CSTInd plus
        ' unsuffixed names, the second uses the Var suffix, and the third is CST plus the Atc
        ' suffix. A new ICMS field has to be added to all three groups to keep them aligned.
        TabSQL.Columns.Add("CSTInd").MaxLength = 2
        TabSQL.Columns.Add("ICMSAliqOpeInt").MaxLength = 5
        TabSQL.Columns.Add("ICMSAliqOpeIntFCP").MaxLength = 5
        TabSQL.Columns.Add("ICMSReducOpeInt").MaxLength = 5
        TabSQL.Columns.Add("ICMSAliqFinalOpeInt").MaxLength = 5
        TabSQL.Columns.Add("IVAOpeInt").MaxLength = 6
        TabSQL.Columns.Add("ICMSValorPautaOpeInt").MaxLength = 12
        TabSQL.Columns.Add("IVAAjustado").MaxLength = 6
        TabSQL.Columns.Add("IVAAjustadoImp").MaxLength = 6

        TabSQL.Columns.Add("CSTVar").MaxLength = 2
        TabSQL.Columns.Add("ICMSAliqOpeIntVar").MaxLength = 5
        TabSQL.Columns.Add("ICMSAliqOpeIntFCPVar").MaxLength = 5
        TabSQL.Columns.Add("ICMSReducOpeIntVar").MaxLength = 5
        TabSQL.Columns.Add("ICMSAliqFinalOpeIntVar").MaxLength = 5
        TabSQL.Columns.Add("IVAOpeIntVar").MaxLength = 6
        TabSQL.Columns.Add("ICMSValorPautaOpeIntVar").MaxLength = 12
        TabSQL.Columns.Add("IVAAjustadoVar").MaxLength = 6
        TabSQL.Columns.Add("IVAAjustadoImpVar").MaxLength = 6

        TabSQL.Columns.Add("CST").MaxLength = 2
        TabSQL.Columns.Add("ICMSAliqOpeIntAtc").MaxLength = 5
        TabSQL.Columns.Add("ICMSAliqOpeIntFCPAtc").MaxLength = 5
        TabSQL.Columns.Add("ICMSReducOpeIntAtc").MaxLength = 5
        TabSQL.Columns.Add("ICMSAliqFinalOpeIntAtc").MaxLength = 5
        TabSQL.Columns.Add("IVAOpeIntAtc").MaxLength = 6
        TabSQL.Columns.Add("ICMSValorPautaOpeIntAtc").MaxLength = 12
        TabSQL.Columns.Add("IVAAjustadoAtc").MaxLength = 6
        TabSQL.Columns.Add("IVAAjustadoImpAtc").MaxLength = 6

        ' SaidaCSTECF and SaidaICMSAliqECF sit beside the ordinary exit columns as separate
        ' fields. They are not derived from those columns.
        TabSQL.Columns.Add("SaidaCST").MaxLength = 2
        TabSQL.Columns.Add("SaidaCSTECF").MaxLength = 2
        TabSQL.Columns.Add("CEST").MaxLength = 9
        TabSQL.Columns.Add("SaidaICMSAliq").MaxLength = 5
        TabSQL.Columns.Add("SaidaICMSAliqFCP").MaxLength = 5
        TabSQL.Columns.Add("SaidaICMSAliqReducao").MaxLength = 5
        TabSQL.Columns.Add("SaidaICMSAliqECF").MaxLength = 5

        TabSQL.Columns.Add("FederalVigenciaInicio").MaxLength = 10
        TabSQL.Columns.Add("FederalVigenciaFinal").MaxLength = 10

        TabSQL.Columns.Add("CSTIpi").MaxLength = 2
        TabSQL.Columns.Add("CSTPis").MaxLength = 2
        TabSQL.Columns.Add("CSTCofins").MaxLength = 2
        TabSQL.Columns.Add("CSTPisSaida").MaxLength = 2
        TabSQL.Columns.Add("CSTCofinsSaida").MaxLength = 2
        TabSQL.Columns.Add("LRealPISAliq").MaxLength = 8
        TabSQL.Columns.Add("LRealPISAliqSaida").MaxLength = 8
        TabSQL.Columns.Add("LRealPISValor").MaxLength = 12
        TabSQL.Columns.Add("LRealPISMonofasico").MaxLength = 12
        TabSQL.Columns.Add("LPresPISAliq").MaxLength = 8
        TabSQL.Columns.Add("LPresPISValor").MaxLength = 12
        ' This layout has no LPresPISMonofasico column, although the class has a field of that
        ' name. Column position does not matter for lookup by name.
        TabSQL.Columns.Add("LPresCOFINSMonofasico").MaxLength = 12
        TabSQL.Columns.Add("LRealCOFINSAliq").MaxLength = 8
        TabSQL.Columns.Add("LRealCOFINSAliqSaida").MaxLength = 8
        TabSQL.Columns.Add("LRealCOFINSValor").MaxLength = 12
        TabSQL.Columns.Add("LRealCOFINSMonofasico").MaxLength = 12
        TabSQL.Columns.Add("LPresCOFINSAliq").MaxLength = 8
        TabSQL.Columns.Add("LPresCOFINSValor").MaxLength = 12
        ' The NatRec columns hold 3 characters each, in both the plain and the 0-suffixed forms.
        TabSQL.Columns.Add("NatRecPIS").MaxLength = 3
        TabSQL.Columns.Add("NatRecCOFINS").MaxLength = 3
        TabSQL.Columns.Add("NatRecPIS0").MaxLength = 3
        TabSQL.Columns.Add("NatRecCOFINS0").MaxLength = 3

        ' The table is attached only after all its columns exist, so the DataSet never holds a
        ' partially built layout.
        DataSet.Tables.Add(TabSQL)

    End Sub
    ''' <summary>
    ''' Builds the general product layout. Only a Modalidade equal to "Exportar" appends three extra
    ''' columns. Any other value, including empty or Nothing (which VB compares as empty), gives the
    ''' base layout.
    ''' </summary>
    Private Sub CriarEstruturaTabela(ByVal Modalidade As String)

        DataSet.Tables.Clear()

        Dim TabSQL As New DataTable("TabProdutos")
        TabSQL.Columns.Add("cnpjcpfMandatorio").MaxLength = 14

        TabSQL.Columns.Add("Produto").MaxLength = 25
        TabSQL.Columns.Add("CB").MaxLength = 14
        TabSQL.Columns.Add("Apelido").MaxLength = 30
        TabSQL.Columns.Add("Descricao").MaxLength = 120
        TabSQL.Columns.Add("DescricaoFiscal").MaxLength = 29
        ' QtdeUnitICMSValorPauta and ValorRefVenda exist only in this layout, with limits of 9 and
        ' 12 characters.
        TabSQL.Columns.Add("ValorRefVenda").MaxLength = 12
        TabSQL.Columns.Add("QtdeUnitICMSValorPauta").MaxLength = 9
        TabSQL.Columns.Add("UnidadeEstoque").MaxLength = 6

        TabSQL.Columns.Add("UnidadeComercial").MaxLength = 20
        TabSQL.Columns.Add("FatorConvComercial").MaxLength = 12

        TabSQL.Columns.Add("TipoItem").MaxLength = 2
        TabSQL.Columns.Add("GeneroItem").MaxLength = 2
        TabSQL.Columns.Add("CodigoServico").MaxLength = 4
        TabSQL.Columns.Add("CodigoServicoPrestados").MaxLength = 10
        TabSQL.Columns.Add("OrigemMercadoria").MaxLength = 1

        ' The exit and entry account columns differ sharply in size: 20 versus 255 characters.
        TabSQL.Columns.Add("ContaContabilSaidas").MaxLength = 20
        TabSQL.Columns.Add("ContaContabilEntradas").MaxLength = 255

        TabSQL.Columns.Add("EX_IPI").MaxLength = 3
        TabSQL.Columns.Add("capitulo").MaxLength = 4
        TabSQL.Columns.Add("item").MaxLength = 4

        TabSQL.Columns.Add("IndicadorPropriedade").MaxLength = 1
        ' The ownership indicator holds 1 character and its document number up to 14, matching the
        ' pairing of IndicadorPropriedade and CnpjCpfPropriedade in the public fields.
        TabSQL.Columns.Add("CnpjCpfPropriedade").MaxLength = 14
        TabSQL.Columns.Add("ProdutoReferencialSPED").MaxLength = 25

        TabSQL.Columns.Add("FlagCombustivel").MaxLength = 1
        TabSQL.Columns.Add("BloqueadoImpSPED").MaxLength = 1

        TabSQL.Columns.Add("cProdANP").MaxLength = 9

        TabSQL.Columns.Add("FormulacaoDireta").MaxLength = 1
        TabSQL.Columns.Add("Desativado").MaxLength = 1

        ' AssumirNCMProprio has no matching public field in this class, so it is filled only from
        ' row data.
        TabSQL.Columns.Add("AssumirNCMProprio").MaxLength = 1

        TabSQL.Columns.Add("ArmazemSped").MaxLength = 2

        TabSQL.Columns.Add("IgnorarDivergICMS").MaxLength = 1
        TabSQL.Columns.Add("ProdutoRegistroSped").MaxLength = 25

        TabSQL.Columns.Add("FlagGenerico").MaxLength = 1
        TabSQL.Columns.Add("FlagControlaEstoque").MaxLength = 1
        ' The five classification levels from Departamento to Familia share the same 10-character
        ' limit.
        TabSQL.Columns.Add("Departamento").MaxLength = 10
        TabSQL.Columns.Add("Setor").MaxLength = 10
        TabSQL.Columns.Add("Grupo").MaxLength = 10
        TabSQL.Columns.Add("SubGrupo").MaxLength = 10
        TabSQL.Columns.Add("Familia").MaxLength = 10

        TabSQL.Columns.Add("ProdutoEssencial").MaxLength = 1

        TabSQL.Columns.Add("ProdutoInsumoConsumoCreditoICMS").MaxLength = 1

        ' When exporting, the three extra columns are added last, so the base columns keep the
        ' same order in both modes.
        If Modalidade = "Exportar" Then
            TabSQL.Columns.Add("DataCriacao").MaxLength = 20
            TabSQL.Columns.Add("AliqIBPTNac").MaxLength = 6
            TabSQL.Columns.Add("AliqIBPTImp").MaxLength = 6
        End If

        DataSet.Tables.Add(TabSQL)

    End Sub
#End Region

End Class

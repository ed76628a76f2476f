Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_RelNFDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_RelNFRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GDFE_RelNF"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property estacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnestacao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SerieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSerie
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NumeroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumero
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataEmissaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataEmissao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataEntradaSaidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataEntradaSaida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TipoEntradaSaidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoEntradaSaida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NaturezaOperacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaturezaOperacao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CFOPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFOP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IESubstColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIESubst
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CnpjCpfColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCnpjCpf
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RazaoSocialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRazaoSocial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EnderecoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEndereco
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BairroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBairro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ComplementoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComplemento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CidadeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCidade
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CEPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCEP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BaseICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBaseICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BaseICMSSubsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBaseICMSSubs
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorICMSSubsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorICMSSubs
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalProdutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalProduto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorFreteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorFrete
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorSeguroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorSeguro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorOutrasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorOutras
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescontoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDesconto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalIPIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalIPI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalServicosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalServicos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorISSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorISS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FretePorContaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFretePorConta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TransportadorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTransportador
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EnderecoTranspColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEnderecoTransp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CidadeTranspColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCidadeTransp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UFTranspColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUFTransp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CGCTranspColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCGCTransp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IETranspColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIETransp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PlacaTranspColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlacaTransp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UFPlacaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUFPlaca
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QtdeVolumeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtdeVolume
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MarcaVolumeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarcaVolume
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EspecieVolumeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEspecieVolume
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NumeroVolumeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumeroVolume
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PesoLiquidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPesoLiquido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PesoBrutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPesoBruto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ObsFiscoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObsFisco
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ObsContribuinteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObsContribuinte
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ChaveAcessoNFEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChaveAcessoNFE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SequencialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSequencial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodigoProdutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodigoProduto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescricaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescricao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CFOPItemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFOPItem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UnidadeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUnidade
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QtdeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtde
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValUniColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValUni
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BaseCalculoICMSItemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBaseCalculoICMSItem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorICMSItemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorICMSItem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorIPIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorIPI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IPIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIPI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataEntradaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataEntrada
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataSaidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataSaida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ChaveAcessoNFEMascaraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChaveAcessoNFEMascara
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TipoRegistroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoRegistro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodigoBarraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodigoBarra
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NCMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNCM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TelefoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTelefone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FaturasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFaturas
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LogoEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLogoEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodigoBarraFSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodigoBarraFS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ChaveAcessoFSMascaraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChaveAcessoFSMascara
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property infAdProdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninfAdProd
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As GDFE_RelNFRow
            Get
                Return CType(Me.Rows(index),GDFE_RelNFRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGDFE_RelNFRow(ByVal row As GDFE_RelNFRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGDFE_RelNFRow( _
                    ByVal estacao As String,  _
                    ByVal Serie As String,  _
                    ByVal Numero As String,  _
                    ByVal DataEmissao As String,  _
                    ByVal DataEntradaSaida As String,  _
                    ByVal TipoEntradaSaida As String,  _
                    ByVal NaturezaOperacao As String,  _
                    ByVal CFOP As String,  _
                    ByVal IESubst As String,  _
                    ByVal CnpjCpf As String,  _
                    ByVal RazaoSocial As String,  _
                    ByVal Endereco As String,  _
                    ByVal Nro As String,  _
                    ByVal Bairro As String,  _
                    ByVal Complemento As String,  _
                    ByVal Cidade As String,  _
                    ByVal UF As String,  _
                    ByVal CEP As String,  _
                    ByVal IE As String,  _
                    ByVal BaseICMS As String,  _
                    ByVal ValorICMS As String,  _
                    ByVal BaseICMSSubs As String,  _
                    ByVal ValorICMSSubs As String,  _
                    ByVal TotalProduto As String,  _
                    ByVal ValorFrete As String,  _
                    ByVal ValorSeguro As String,  _
                    ByVal ValorOutras As String,  _
                    ByVal Desconto As String,  _
                    ByVal TotalIPI As String,  _
                    ByVal ValorTotal As String,  _
                    ByVal TotalServicos As String,  _
                    ByVal ValorISS As String,  _
                    ByVal FretePorConta As String,  _
                    ByVal Transportador As String,  _
                    ByVal EnderecoTransp As String,  _
                    ByVal CidadeTransp As String,  _
                    ByVal UFTransp As String,  _
                    ByVal CGCTransp As String,  _
                    ByVal IETransp As String,  _
                    ByVal PlacaTransp As String,  _
                    ByVal UFPlaca As String,  _
                    ByVal QtdeVolume As String,  _
                    ByVal MarcaVolume As String,  _
                    ByVal EspecieVolume As String,  _
                    ByVal NumeroVolume As String,  _
                    ByVal PesoLiquido As String,  _
                    ByVal PesoBruto As String,  _
                    ByVal ObsFisco As String,  _
                    ByVal ObsContribuinte As String,  _
                    ByVal ChaveAcessoNFE As String,  _
                    ByVal Sequencial As Integer,  _
                    ByVal CodigoProduto As String,  _
                    ByVal Descricao As String,  _
                    ByVal CST As String,  _
                    ByVal CFOPItem As String,  _
                    ByVal Unidade As String,  _
                    ByVal Qtde As String,  _
                    ByVal ValUni As String,  _
                    ByVal ValTot As String,  _
                    ByVal BaseCalculoICMSItem As String,  _
                    ByVal ValorICMSItem As String,  _
                    ByVal ValorIPI As String,  _
                    ByVal ICMS As String,  _
                    ByVal IPI As String,  _
                    ByVal DataEntrada As String,  _
                    ByVal DataSaida As String,  _
                    ByVal ChaveAcessoNFEMascara As String,  _
                    ByVal TipoRegistro As String,  _
                    ByVal CodigoBarra As String,  _
                    ByVal NCM As String,  _
                    ByVal Telefone As String,  _
                    ByVal Faturas As String,  _
                    ByVal LogoEmpresa() As Byte,  _
                    ByVal CodigoBarraFS As String,  _
                    ByVal ChaveAcessoFSMascara As String,  _
                    ByVal infAdProd As String) As GDFE_RelNFRow
            Dim rowGDFE_RelNFRow As GDFE_RelNFRow = CType(Me.NewRow,GDFE_RelNFRow)
            Dim columnValuesArray() As Object = New Object() {estacao, Serie, Numero, DataEmissao, DataEntradaSaida, TipoEntradaSaida, NaturezaOperacao, CFOP, IESubst, CnpjCpf, RazaoSocial, Endereco, Nro, Bairro, Complemento, Cidade, UF, CEP, IE, BaseICMS, ValorICMS, BaseICMSSubs, ValorICMSSubs, TotalProduto, ValorFrete, ValorSeguro, ValorOutras, Desconto, TotalIPI, ValorTotal, TotalServicos, ValorISS, FretePorConta, Transportador, EnderecoTransp, CidadeTransp, UFTransp, CGCTransp, IETransp, PlacaTransp, UFPlaca, QtdeVolume, MarcaVolume, EspecieVolume, NumeroVolume, PesoLiquido, PesoBruto, ObsFisco, ObsContribuinte, ChaveAcessoNFE, Sequencial, CodigoProduto, Descricao, CST, CFOPItem, Unidade, Qtde, ValUni, ValTot, BaseCalculoICMSItem, ValorICMSItem, ValorIPI, ICMS, IPI, DataEntrada, DataSaida, ChaveAcessoNFEMascara, TipoRegistro, CodigoBarra, NCM, Telefone, Faturas, LogoEmpresa, CodigoBarraFS, ChaveAcessoFSMascara, infAdProd}
            rowGDFE_RelNFRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGDFE_RelNFRow)
            Return rowGDFE_RelNFRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GDFE_RelNFDataTable = CType(MyBase.Clone,GDFE_RelNFDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GDFE_RelNFDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnestacao = MyBase.Columns("estacao")
            Me.columnSerie = MyBase.Columns("Serie")
            Me.columnNumero = MyBase.Columns("Numero")
            Me.columnDataEmissao = MyBase.Columns("DataEmissao")
            Me.columnDataEntradaSaida = MyBase.Columns("DataEntradaSaida")
            Me.columnTipoEntradaSaida = MyBase.Columns("TipoEntradaSaida")
            Me.columnNaturezaOperacao = MyBase.Columns("NaturezaOperacao")
            Me.columnCFOP = MyBase.Columns("CFOP")
            Me.columnIESubst = MyBase.Columns("IESubst")
            Me.columnCnpjCpf = MyBase.Columns("CnpjCpf")
            Me.columnRazaoSocial = MyBase.Columns("RazaoSocial")
            Me.columnEndereco = MyBase.Columns("Endereco")
            Me.columnNro = MyBase.Columns("Nro")
            Me.columnBairro = MyBase.Columns("Bairro")
            Me.columnComplemento = MyBase.Columns("Complemento")
            Me.columnCidade = MyBase.Columns("Cidade")
            Me.columnUF = MyBase.Columns("UF")
            Me.columnCEP = MyBase.Columns("CEP")
            Me.columnIE = MyBase.Columns("IE")
            Me.columnBaseICMS = MyBase.Columns("BaseICMS")
            Me.columnValorICMS = MyBase.Columns("ValorICMS")
            Me.columnBaseICMSSubs = MyBase.Columns("BaseICMSSubs")
            Me.columnValorICMSSubs = MyBase.Columns("ValorICMSSubs")
            Me.columnTotalProduto = MyBase.Columns("TotalProduto")
            Me.columnValorFrete = MyBase.Columns("ValorFrete")
            Me.columnValorSeguro = MyBase.Columns("ValorSeguro")
            Me.columnValorOutras = MyBase.Columns("ValorOutras")
            Me.columnDesconto = MyBase.Columns("Desconto")
            Me.columnTotalIPI = MyBase.Columns("TotalIPI")
            Me.columnValorTotal = MyBase.Columns("ValorTotal")
            Me.columnTotalServicos = MyBase.Columns("TotalServicos")
            Me.columnValorISS = MyBase.Columns("ValorISS")
            Me.columnFretePorConta = MyBase.Columns("FretePorConta")
            Me.columnTransportador = MyBase.Columns("Transportador")
            Me.columnEnderecoTransp = MyBase.Columns("EnderecoTransp")
            Me.columnCidadeTransp = MyBase.Columns("CidadeTransp")
            Me.columnUFTransp = MyBase.Columns("UFTransp")
            Me.columnCGCTransp = MyBase.Columns("CGCTransp")
            Me.columnIETransp = MyBase.Columns("IETransp")
            Me.columnPlacaTransp = MyBase.Columns("PlacaTransp")
            Me.columnUFPlaca = MyBase.Columns("UFPlaca")
            Me.columnQtdeVolume = MyBase.Columns("QtdeVolume")
            Me.columnMarcaVolume = MyBase.Columns("MarcaVolume")
            Me.columnEspecieVolume = MyBase.Columns("EspecieVolume")
            Me.columnNumeroVolume = MyBase.Columns("NumeroVolume")
            Me.columnPesoLiquido = MyBase.Columns("PesoLiquido")
            Me.columnPesoBruto = MyBase.Columns("PesoBruto")
            Me.columnObsFisco = MyBase.Columns("ObsFisco")
            Me.columnObsContribuinte = MyBase.Columns("ObsContribuinte")
            Me.columnChaveAcessoNFE = MyBase.Columns("ChaveAcessoNFE")
            Me.columnSequencial = MyBase.Columns("Sequencial")
            Me.columnCodigoProduto = MyBase.Columns("CodigoProduto")
            Me.columnDescricao = MyBase.Columns("Descricao")
            Me.columnCST = MyBase.Columns("CST")
            Me.columnCFOPItem = MyBase.Columns("CFOPItem")
            Me.columnUnidade = MyBase.Columns("Unidade")
            Me.columnQtde = MyBase.Columns("Qtde")
            Me.columnValUni = MyBase.Columns("ValUni")
            Me.columnValTot = MyBase.Columns("ValTot")
            Me.columnBaseCalculoICMSItem = MyBase.Columns("BaseCalculoICMSItem")
            Me.columnValorICMSItem = MyBase.Columns("ValorICMSItem")
            Me.columnValorIPI = MyBase.Columns("ValorIPI")
            Me.columnICMS = MyBase.Columns("ICMS")
            Me.columnIPI = MyBase.Columns("IPI")
            Me.columnDataEntrada = MyBase.Columns("DataEntrada")
            Me.columnDataSaida = MyBase.Columns("DataSaida")
            Me.columnChaveAcessoNFEMascara = MyBase.Columns("ChaveAcessoNFEMascara")
            Me.columnTipoRegistro = MyBase.Columns("TipoRegistro")
            Me.columnCodigoBarra = MyBase.Columns("CodigoBarra")
            Me.columnNCM = MyBase.Columns("NCM")
            Me.columnTelefone = MyBase.Columns("Telefone")
            Me.columnFaturas = MyBase.Columns("Faturas")
            Me.columnLogoEmpresa = MyBase.Columns("LogoEmpresa")
            Me.columnCodigoBarraFS = MyBase.Columns("CodigoBarraFS")
            Me.columnChaveAcessoFSMascara = MyBase.Columns("ChaveAcessoFSMascara")
            Me.columninfAdProd = MyBase.Columns("infAdProd")
        End Sub
        
    End Class
    
End Class

Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AjusteEstornoImposto_SUMRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOrigemTelaNull()
            Me(Me.tableAjusteEstornoImposto_SUM.OrigemTelaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorItemNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto_SUM.ValorItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorItemNull()
            Me(Me.tableAjusteEstornoImposto_SUM.ValorItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorICMSNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto_SUM.ValorICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorICMSNull()
            Me(Me.tableAjusteEstornoImposto_SUM.ValorICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorBaseNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto_SUM.ValorBaseColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorBaseNull()
            Me(Me.tableAjusteEstornoImposto_SUM.ValorBaseColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorPisNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto_SUM.ValorPisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorPisNull()
            Me(Me.tableAjusteEstornoImposto_SUM.ValorPisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorCofinsNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto_SUM.ValorCofinsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorCofinsNull()
            Me(Me.tableAjusteEstornoImposto_SUM.ValorCofinsColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RelatorioFaturamentoRow
        Inherits Global.System.Data.DataRow
        
        Private tableRelatorioFaturamento As RelatorioFaturamentoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRelatorioFaturamento = CType(Me.Table,RelatorioFaturamentoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Data() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelatorioFaturamento.DataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Data' in table 'RelatorioFaturamento' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelatorioFaturamento.DataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ReceitaVendas() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRelatorioFaturamento.VL_ReceitaVendasColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ReceitaVendas' in table 'RelatorioFaturamento' is " & _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelatorioFaturamento.VL_ReceitaVendasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_Servicos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRelatorioFaturamento.VL_ServicosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_Servicos' in table 'RelatorioFaturamento' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelatorioFaturamento.VL_ServicosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_Faturamento() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRelatorioFaturamento.VL_FaturamentoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_Faturamento' in table 'RelatorioFaturamento' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelatorioFaturamento.VL_FaturamentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataNull() As Boolean
            Return Me.IsNull(Me.tableRelatorioFaturamento.DataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataNull()
            Me(Me.tableRelatorioFaturamento.DataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ReceitaVendasNull() As Boolean
            Return Me.IsNull(Me.tableRelatorioFaturamento.VL_ReceitaVendasColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ReceitaVendasNull()
            Me(Me.tableRelatorioFaturamento.VL_ReceitaVendasColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ServicosNull() As Boolean
            Return Me.IsNull(Me.tableRelatorioFaturamento.VL_ServicosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ServicosNull()
            Me(Me.tableRelatorioFaturamento.VL_ServicosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_FaturamentoNull() As Boolean
            Return Me.IsNull(Me.tableRelatorioFaturamento.VL_FaturamentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_FaturamentoNull()
            Me(Me.tableRelatorioFaturamento.VL_FaturamentoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class GAREICMSRow
        Inherits Global.System.Data.DataRow
        
        Private tableGAREICMS As GAREICMSDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGAREICMS = CType(Me.Table,GAREICMSDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.ValorTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorTotal' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.ValorTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorHonorariosAdvocaticios() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.ValorHonorariosAdvocaticiosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorHonorariosAdvocaticios' in table 'GAREICMS' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.ValorHonorariosAdvocaticiosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorAcrescFinanceiro() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.ValorAcrescFinanceiroColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorAcrescFinanceiro' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.ValorAcrescFinanceiroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorMultaMora() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.ValorMultaMoraColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorMultaMora' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.ValorMultaMoraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorJuroMora() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.ValorJuroMoraColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorJuroMora' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.ValorJuroMoraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorReceita() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.ValorReceitaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorReceita' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.ValorReceitaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataReferencia() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.DataReferenciaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataReferencia' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.DataReferenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodReceita() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.CodReceitaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodReceita' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.CodReceitaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataVencimento() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.DataVencimentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataVencimento' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.DataVencimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Observacoes() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.ObservacoesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Observacoes' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.ObservacoesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IE() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.IEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IE' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.IEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJ() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.CNPJColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJ' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.CNPJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Telefone() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.TelefoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Telefone' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.TelefoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UF() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.UFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UF' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.UFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Municipio() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.MunicipioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Municipio' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.MunicipioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Endereco() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.EnderecoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Endereco' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.EnderecoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocial() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.RazaoSocialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocial' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.RazaoSocialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bloco1() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.Bloco1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bloco1' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.Bloco1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bloco2() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.Bloco2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bloco2' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.Bloco2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bloco3() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.Bloco3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bloco3' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.Bloco3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bloco4() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.Bloco4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bloco4' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.Bloco4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodigoBarraLinhaDigitavel() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.CodigoBarraLinhaDigitavelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoBarraLinhaDigitavel' in table 'GAREICMS' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.CodigoBarraLinhaDigitavelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodigoBarraImprimivel() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.CodigoBarraImprimivelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoBarraImprimivel' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.CodigoBarraImprimivelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNAE() As String
            Get
                Try 
                    Return CType(Me(Me.tableGAREICMS.CNAEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNAE' in table 'GAREICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGAREICMS.CNAEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorTotalNull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.ValorTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorTotalNull()
            Me(Me.tableGAREICMS.ValorTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorHonorariosAdvocaticiosNull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.ValorHonorariosAdvocaticiosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorHonorariosAdvocaticiosNull()
            Me(Me.tableGAREICMS.ValorHonorariosAdvocaticiosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorAcrescFinanceiroNull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.ValorAcrescFinanceiroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorAcrescFinanceiroNull()
            Me(Me.tableGAREICMS.ValorAcrescFinanceiroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorMultaMoraNull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.ValorMultaMoraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorMultaMoraNull()
            Me(Me.tableGAREICMS.ValorMultaMoraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorJuroMoraNull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.ValorJuroMoraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorJuroMoraNull()
            Me(Me.tableGAREICMS.ValorJuroMoraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorReceitaNull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.ValorReceitaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorReceitaNull()
            Me(Me.tableGAREICMS.ValorReceitaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataReferenciaNull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.DataReferenciaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataReferenciaNull()
            Me(Me.tableGAREICMS.DataReferenciaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodReceitaNull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.CodReceitaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodReceitaNull()
            Me(Me.tableGAREICMS.CodReceitaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataVencimentoNull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.DataVencimentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataVencimentoNull()
            Me(Me.tableGAREICMS.DataVencimentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsObservacoesNull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.ObservacoesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetObservacoesNull()
            Me(Me.tableGAREICMS.ObservacoesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIENull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.IEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIENull()
            Me(Me.tableGAREICMS.IEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNPJNull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.CNPJColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNPJNull()
            Me(Me.tableGAREICMS.CNPJColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTelefoneNull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.TelefoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTelefoneNull()
            Me(Me.tableGAREICMS.TelefoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUFNull() As Boolean
            Return Me.IsNull(Me.tableGAREICMS.UFColumn)
        End Function
        
    End Class
    
End Class

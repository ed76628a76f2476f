Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class NotasVendaRJRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.NumeroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNull()
            Me(Me.tableNotasVendaRJ.NumeroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSerieNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.SerieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSerieNull()
            Me(Me.tableNotasVendaRJ.SerieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.DataEmissaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEmissaoNull()
            Me(Me.tableNotasVendaRJ.DataEmissaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNPJNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.CNPJColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNPJNull()
            Me(Me.tableNotasVendaRJ.CNPJColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocialNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.RazaoSocialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocialNull()
            Me(Me.tableNotasVendaRJ.RazaoSocialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProdutoNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.ProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProdutoNull()
            Me(Me.tableNotasVendaRJ.ProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.DescricaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoNull()
            Me(Me.tableNotasVendaRJ.DescricaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCFOPNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCFOPNull()
            Me(Me.tableNotasVendaRJ.CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorItemNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.ValorItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorItemNull()
            Me(Me.tableNotasVendaRJ.ValorItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorContabilNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.ValorContabilColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorContabilNull()
            Me(Me.tableNotasVendaRJ.ValorContabilColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorFreteNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.ValorFreteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorFreteNull()
            Me(Me.tableNotasVendaRJ.ValorFreteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorItem_FreteNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.ValorItem_FreteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorItem_FreteNull()
            Me(Me.tableNotasVendaRJ.ValorItem_FreteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorContabil_FreteNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.ValorContabil_FreteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorContabil_FreteNull()
            Me(Me.tableNotasVendaRJ.ValorContabil_FreteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalFreteNull() As Boolean
            Return Me.IsNull(Me.tableNotasVendaRJ.TotalFreteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalFreteNull()
            Me(Me.tableNotasVendaRJ.TotalFreteColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DeclanFaturamentoRow
        Inherits Global.System.Data.DataRow
        
        Private tableDeclanFaturamento As DeclanFaturamentoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDeclanFaturamento = CType(Me.Table,DeclanFaturamentoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ano() As String
            Get
                Try 
                    Return CType(Me(Me.tableDeclanFaturamento.AnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ano' in table 'DeclanFaturamento' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeclanFaturamento.AnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mes() As String
            Get
                Try 
                    Return CType(Me(Me.tableDeclanFaturamento.MesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mes' in table 'DeclanFaturamento' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeclanFaturamento.MesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_Receita() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDeclanFaturamento.VL_ReceitaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_Receita' in table 'DeclanFaturamento' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeclanFaturamento.VL_ReceitaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vl_Servico() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDeclanFaturamento.Vl_ServicoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vl_Servico' in table 'DeclanFaturamento' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeclanFaturamento.Vl_ServicoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vl_Faturamento() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDeclanFaturamento.Vl_FaturamentoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vl_Faturamento' in table 'DeclanFaturamento' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeclanFaturamento.Vl_FaturamentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAnoNull() As Boolean
            Return Me.IsNull(Me.tableDeclanFaturamento.AnoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAnoNull()
            Me(Me.tableDeclanFaturamento.AnoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMesNull() As Boolean
            Return Me.IsNull(Me.tableDeclanFaturamento.MesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMesNull()
            Me(Me.tableDeclanFaturamento.MesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ReceitaNull() As Boolean
            Return Me.IsNull(Me.tableDeclanFaturamento.VL_ReceitaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ReceitaNull()
            Me(Me.tableDeclanFaturamento.VL_ReceitaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVl_ServicoNull() As Boolean
            Return Me.IsNull(Me.tableDeclanFaturamento.Vl_ServicoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVl_ServicoNull()
            Me(Me.tableDeclanFaturamento.Vl_ServicoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVl_FaturamentoNull() As Boolean
            Return Me.IsNull(Me.tableDeclanFaturamento.Vl_FaturamentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVl_FaturamentoNull()
            Me(Me.tableDeclanFaturamento.Vl_FaturamentoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RelCarneEntradasRow
        Inherits Global.System.Data.DataRow
        
        Private tableRelCarneEntradas As RelCarneEntradasDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRelCarneEntradas = CType(Me.Table,RelCarneEntradasDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Emissao() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.EmissaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Emissao' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.EmissaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Numero() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.NumeroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Numero' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.NumeroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Atividade() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.AtividadeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Atividade' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.AtividadeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodigoProduto() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.CodigoProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoProduto' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.CodigoProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descricao() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.DescricaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descricao' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.DescricaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XML_CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.XML_CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XML_CFOP' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.XML_CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XML_CST() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.XML_CSTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XML_CST' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.XML_CSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XML_VL_BASE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.XML_VL_BASEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XML_VL_BASE' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.XML_VL_BASEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XML_ALIQ() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.XML_ALIQColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XML_ALIQ' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.XML_ALIQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XML_REDUC() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.XML_REDUCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XML_REDUC' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.XML_REDUCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XML_VL_ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.XML_VL_ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XML_VL_ICMS' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.XML_VL_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CADPROD_CST() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.CADPROD_CSTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CADPROD_CST' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.CADPROD_CSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CADPROD_VL_BASE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.CADPROD_VL_BASEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CADPROD_VL_BASE' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.CADPROD_VL_BASEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CADPROD_ALIQ() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.CADPROD_ALIQColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CADPROD_ALIQ' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.CADPROD_ALIQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CADPROD_REDUC() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.CADPROD_REDUCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CADPROD_REDUC' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.CADPROD_REDUCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CADPROD_VL_ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.CADPROD_VL_ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CADPROD_VL_ICMS' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.CADPROD_VL_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DIFERENCA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.DIFERENCAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DIFERENCA' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.DIFERENCAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CADPROD_VL_ICMS_PAUTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.CADPROD_VL_ICMS_PAUTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CADPROD_VL_ICMS_PAUTA' in table 'RelCarneEntradas' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.CADPROD_VL_ICMS_PAUTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocial() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.RazaoSocialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocial' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.RazaoSocialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Emitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.EmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Emitente' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.EmitenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Observacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelCarneEntradas.ObservacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Observacao' in table 'RelCarneEntradas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelCarneEntradas.ObservacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmissaoNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.EmissaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmissaoNull()
            Me(Me.tableRelCarneEntradas.EmissaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.NumeroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNull()
            Me(Me.tableRelCarneEntradas.NumeroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAtividadeNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.AtividadeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAtividadeNull()
            Me(Me.tableRelCarneEntradas.AtividadeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodigoProdutoNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.CodigoProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodigoProdutoNull()
            Me(Me.tableRelCarneEntradas.CodigoProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.DescricaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoNull()
            Me(Me.tableRelCarneEntradas.DescricaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXML_CFOPNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.XML_CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXML_CFOPNull()
            Me(Me.tableRelCarneEntradas.XML_CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXML_CSTNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.XML_CSTColumn)
        End Function
    End Class
    
End Class

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DivergenciasVeiculosUsadosRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiferencaValorPisNull()
            Me(Me.tableDivergenciasVeiculosUsados.DiferencaValorPisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiferencaBaseCofinsNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.DiferencaBaseCofinsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiferencaBaseCofinsNull()
            Me(Me.tableDivergenciasVeiculosUsados.DiferencaBaseCofinsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiferencaValorCofinsNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.DiferencaValorCofinsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiferencaValorCofinsNull()
            Me(Me.tableDivergenciasVeiculosUsados.DiferencaValorCofinsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAliqCofinsCadastroNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.AliqCofinsCadastroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAliqCofinsCadastroNull()
            Me(Me.tableDivergenciasVeiculosUsados.AliqCofinsCadastroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAliqPISCadastroNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.AliqPISCadastroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAliqPISCadastroNull()
            Me(Me.tableDivergenciasVeiculosUsados.AliqPISCadastroColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class REINFGeralR2010Row
        Inherits Global.System.Data.DataRow
        
        Private tableREINFGeralR2010 As REINFGeralR2010DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREINFGeralR2010 = CType(Me.Table,REINFGeralR2010DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nrInsc() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.nrInscColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nrInsc' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.nrInscColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cnpjPrestador() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.cnpjPrestadorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cnpjPrestador' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.cnpjPrestadorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vlrTotalBruto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.vlrTotalBrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vlrTotalBruto' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.vlrTotalBrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VlrTotalBaseRet() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.VlrTotalBaseRetColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vlrTotalBaseRet' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.VlrTotalBaseRetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vlrTotalRetPrinc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.vlrTotalRetPrincColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vlrTotalRetPrinc' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.vlrTotalRetPrincColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vlrTotalRetAdic() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.vlrTotalRetAdicColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vlrTotalRetAdic' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.vlrTotalRetAdicColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vlrTotalNRetPrinc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.vlrTotalNRetPrincColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vlrTotalNRetPrinc' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.vlrTotalNRetPrincColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vlrTotalNRetAdic() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.vlrTotalNRetAdicColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vlrTotalNRetAdic' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.vlrTotalNRetAdicColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumDocto() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.NumDoctoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NumDocto' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.NumDoctoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property serie() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.serieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serie' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.serieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dtEmissaoNF() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.dtEmissaoNFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dtEmissaoNF' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.dtEmissaoNFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vlrBruto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.vlrBrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vlrBruto' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.vlrBrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tpServico() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.tpServicoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tpServico' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.tpServicoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vlrBaseRet() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.vlrBaseRetColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vlrBaseRet' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.vlrBaseRetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vlrRetencao() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.vlrRetencaoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vlrRetencao' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.vlrRetencaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VlrRetSub() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.VlrRetSubColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VlrRetSub' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.VlrRetSubColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vlrNRetPrinc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.vlrNRetPrincColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vlrNRetPrinc' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.vlrNRetPrincColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumeroRecibo() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR2010.NumeroReciboColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NumeroRecibo' in table 'REINFGeralR2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR2010.NumeroReciboColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableREINFGeralR2010.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnrInscNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.nrInscColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnrInscNull()
            Me(Me.tableREINFGeralR2010.nrInscColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscnpjPrestadorNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.cnpjPrestadorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcnpjPrestadorNull()
            Me(Me.tableREINFGeralR2010.cnpjPrestadorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvlrTotalBrutoNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.vlrTotalBrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvlrTotalBrutoNull()
            Me(Me.tableREINFGeralR2010.vlrTotalBrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVlrTotalBaseRetNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.VlrTotalBaseRetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVlrTotalBaseRetNull()
            Me(Me.tableREINFGeralR2010.VlrTotalBaseRetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvlrTotalRetPrincNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.vlrTotalRetPrincColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvlrTotalRetPrincNull()
            Me(Me.tableREINFGeralR2010.vlrTotalRetPrincColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvlrTotalRetAdicNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.vlrTotalRetAdicColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvlrTotalRetAdicNull()
            Me(Me.tableREINFGeralR2010.vlrTotalRetAdicColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvlrTotalNRetPrincNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.vlrTotalNRetPrincColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvlrTotalNRetPrincNull()
            Me(Me.tableREINFGeralR2010.vlrTotalNRetPrincColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvlrTotalNRetAdicNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.vlrTotalNRetAdicColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvlrTotalNRetAdicNull()
            Me(Me.tableREINFGeralR2010.vlrTotalNRetAdicColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumDoctoNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.NumDoctoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumDoctoNull()
            Me(Me.tableREINFGeralR2010.NumDoctoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsserieNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.serieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetserieNull()
            Me(Me.tableREINFGeralR2010.serieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdtEmissaoNFNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.dtEmissaoNFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdtEmissaoNFNull()
            Me(Me.tableREINFGeralR2010.dtEmissaoNFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvlrBrutoNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.vlrBrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvlrBrutoNull()
            Me(Me.tableREINFGeralR2010.vlrBrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstpServicoNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.tpServicoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettpServicoNull()
            Me(Me.tableREINFGeralR2010.tpServicoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvlrBaseRetNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.vlrBaseRetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvlrBaseRetNull()
            Me(Me.tableREINFGeralR2010.vlrBaseRetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvlrRetencaoNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.vlrRetencaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvlrRetencaoNull()
            Me(Me.tableREINFGeralR2010.vlrRetencaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVlrRetSubNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.VlrRetSubColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVlrRetSubNull()
            Me(Me.tableREINFGeralR2010.VlrRetSubColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvlrNRetPrincNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.vlrNRetPrincColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvlrNRetPrincNull()
            Me(Me.tableREINFGeralR2010.vlrNRetPrincColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroReciboNull() As Boolean
            Return Me.IsNull(Me.tableREINFGeralR2010.NumeroReciboColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroReciboNull()
            Me(Me.tableREINFGeralR2010.NumeroReciboColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DivergenciasTipoItemRow
        Inherits Global.System.Data.DataRow
        
        Private tableDivergenciasTipoItem As DivergenciasTipoItemDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDivergenciasTipoItem = CType(Me.Table,DivergenciasTipoItemDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Produto() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasTipoItem.ProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Produto' in table 'DivergenciasTipoItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasTipoItem.ProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descricao() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasTipoItem.DescricaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descricao' in table 'DivergenciasTipoItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasTipoItem.DescricaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TipoItemCadastro() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasTipoItem.TipoItemCadastroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TipoItemCadastro' in table 'DivergenciasTipoItem' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasTipoItem.TipoItemCadastroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NCM() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasTipoItem.NCMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NCM' in table 'DivergenciasTipoItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasTipoItem.NCMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJCPFEmitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasTipoItem.CNPJCPFEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJCPFEmitente' in table 'DivergenciasTipoItem' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasTipoItem.CNPJCPFEmitenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocial() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasTipoItem.RazaoSocialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocial' in table 'DivergenciasTipoItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasTipoItem.RazaoSocialColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

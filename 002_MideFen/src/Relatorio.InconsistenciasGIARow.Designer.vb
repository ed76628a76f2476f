Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class InconsistenciasGIARow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_MOD() As String
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.COD_MODColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_MOD' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.COD_MODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_SIT() As String
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.COD_SITColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_SIT' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.COD_SITColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUM_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.NUM_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_DOC' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.NUM_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R150_PART_NOME() As String
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.R150_PART_NOMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R150_PART_NOME' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.R150_PART_NOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CST_ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.CST_ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CST_ICMS' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.CST_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFOP' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UF() As String
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.UFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UF' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.UFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Aliquota() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.AliquotaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Aliquota' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.AliquotaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Produto() As String
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.ProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Produto' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.ProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descricao() As String
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.DescricaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descricao' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.DescricaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorContabil() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.ValorContabilColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorContabil' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.ValorContabilColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorBase() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.ValorBaseColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorBase' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.ValorBaseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorImposto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.ValorImpostoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorImposto' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.ValorImpostoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorIsento() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.ValorIsentoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorIsento' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.ValorIsentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorOutras() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.ValorOutrasColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorOutras' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.ValorOutrasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorST() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.ValorSTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorST' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.ValorSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorDesconto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.ValorDescontoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorDesconto' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.ValorDescontoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorIPI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.ValorIPIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorIPI' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.ValorIPIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorCanceladas() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.ValorCanceladasColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorCanceladas' in table 'InconsistenciasGIA' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.ValorCanceladasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Diferenca() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.DiferencaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Diferenca' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.DiferencaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorIPIDevolucao() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.ValorIPIDevolucaoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorIPIDevolucao' in table 'InconsistenciasGIA' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.ValorIPIDevolucaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_PARTNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.COD_PARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_PARTNull()
            Me(Me.tableInconsistenciasGIA.COD_PARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDT_DOCNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.DT_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDT_DOCNull()
            Me(Me.tableInconsistenciasGIA.DT_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_MODNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.COD_MODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_MODNull()
            Me(Me.tableInconsistenciasGIA.COD_MODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_SITNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.COD_SITColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_SITNull()
            Me(Me.tableInconsistenciasGIA.COD_SITColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUM_DOCNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.NUM_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUM_DOCNull()
            Me(Me.tableInconsistenciasGIA.NUM_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR150_PART_NOMENull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.R150_PART_NOMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR150_PART_NOMENull()
            Me(Me.tableInconsistenciasGIA.R150_PART_NOMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCST_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.CST_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCST_ICMSNull()
            Me(Me.tableInconsistenciasGIA.CST_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCFOPNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCFOPNull()
            Me(Me.tableInconsistenciasGIA.CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUFNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.UFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUFNull()
            Me(Me.tableInconsistenciasGIA.UFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAliquotaNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.AliquotaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAliquotaNull()
            Me(Me.tableInconsistenciasGIA.AliquotaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProdutoNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.ProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProdutoNull()
            Me(Me.tableInconsistenciasGIA.ProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.DescricaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoNull()
            Me(Me.tableInconsistenciasGIA.DescricaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorContabilNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.ValorContabilColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorContabilNull()
            Me(Me.tableInconsistenciasGIA.ValorContabilColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorBaseNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.ValorBaseColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorBaseNull()
            Me(Me.tableInconsistenciasGIA.ValorBaseColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorImpostoNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.ValorImpostoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorImpostoNull()
            Me(Me.tableInconsistenciasGIA.ValorImpostoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorIsentoNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.ValorIsentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorIsentoNull()
            Me(Me.tableInconsistenciasGIA.ValorIsentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorOutrasNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.ValorOutrasColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorOutrasNull()
            Me(Me.tableInconsistenciasGIA.ValorOutrasColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorSTNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.ValorSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorSTNull()
            Me(Me.tableInconsistenciasGIA.ValorSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorDescontoNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.ValorDescontoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorDescontoNull()
            Me(Me.tableInconsistenciasGIA.ValorDescontoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorIPINull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.ValorIPIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorIPINull()
            Me(Me.tableInconsistenciasGIA.ValorIPIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorCanceladasNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.ValorCanceladasColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorCanceladasNull()
            Me(Me.tableInconsistenciasGIA.ValorCanceladasColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiferencaNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.DiferencaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiferencaNull()
            Me(Me.tableInconsistenciasGIA.DiferencaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorIPIDevolucaoNull() As Boolean
            Return Me.IsNull(Me.tableInconsistenciasGIA.ValorIPIDevolucaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorIPIDevolucaoNull()
            Me(Me.tableInconsistenciasGIA.ValorIPIDevolucaoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class AjusteEstornoImposto_SUMRow
        Inherits Global.System.Data.DataRow
        
        Private tableAjusteEstornoImposto_SUM As AjusteEstornoImposto_SUMDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAjusteEstornoImposto_SUM = CType(Me.Table,AjusteEstornoImposto_SUMDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OrigemTela() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto_SUM.OrigemTelaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OrigemTela' in table 'AjusteEstornoImposto_SUM' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto_SUM.OrigemTelaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorItem() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto_SUM.ValorItemColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorItem' in table 'AjusteEstornoImposto_SUM' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto_SUM.ValorItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto_SUM.ValorICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorICMS' in table 'AjusteEstornoImposto_SUM' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto_SUM.ValorICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorBase() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto_SUM.ValorBaseColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorBase' in table 'AjusteEstornoImposto_SUM' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto_SUM.ValorBaseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorPis() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto_SUM.ValorPisColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorPis' in table 'AjusteEstornoImposto_SUM' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto_SUM.ValorPisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorCofins() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto_SUM.ValorCofinsColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorCofins' in table 'AjusteEstornoImposto_SUM' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto_SUM.ValorCofinsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOrigemTelaNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto_SUM.OrigemTelaColumn)
        End Function
        
    End Class
    
End Class

Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CONTABILISTARow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCEPNull()
            Me(Me.tableCONTABILISTA.CEPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNPJNull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.CNPJColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNPJNull()
            Me(Me.tableCONTABILISTA.CNPJColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONTATO_NOMENull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.CONTATO_NOMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONTATO_NOMENull()
            Me(Me.tableCONTABILISTA.CONTATO_NOMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONTATO_CRCNull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.CONTATO_CRCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONTATO_CRCNull()
            Me(Me.tableCONTABILISTA.CONTATO_CRCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONTATO_CPFNull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.CONTATO_CPFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONTATO_CPFNull()
            Me(Me.tableCONTABILISTA.CONTATO_CPFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONTATO_ENDERECONull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.CONTATO_ENDERECOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONTATO_ENDERECONull()
            Me(Me.tableCONTABILISTA.CONTATO_ENDERECOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONTATO_NUMERONull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.CONTATO_NUMEROColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONTATO_NUMERONull()
            Me(Me.tableCONTABILISTA.CONTATO_NUMEROColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONTATO_BAIRRONull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.CONTATO_BAIRROColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONTATO_BAIRRONull()
            Me(Me.tableCONTABILISTA.CONTATO_BAIRROColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONTATO_CIDADENull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.CONTATO_CIDADEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONTATO_CIDADENull()
            Me(Me.tableCONTABILISTA.CONTATO_CIDADEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONTATO_UFNull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.CONTATO_UFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONTATO_UFNull()
            Me(Me.tableCONTABILISTA.CONTATO_UFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONTATO_CEPNull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.CONTATO_CEPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONTATO_CEPNull()
            Me(Me.tableCONTABILISTA.CONTATO_CEPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONTATO_COMPLEMENTONull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.CONTATO_COMPLEMENTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONTATO_COMPLEMENTONull()
            Me(Me.tableCONTABILISTA.CONTATO_COMPLEMENTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONTATO_EMAILNull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.CONTATO_EMAILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONTATO_EMAILNull()
            Me(Me.tableCONTABILISTA.CONTATO_EMAILColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMPLEMENTONull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.COMPLEMENTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMPLEMENTONull()
            Me(Me.tableCONTABILISTA.COMPLEMENTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINSCESTADUALNull() As Boolean
            Return Me.IsNull(Me.tableCONTABILISTA.INSCESTADUALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINSCESTADUALNull()
            Me(Me.tableCONTABILISTA.INSCESTADUALColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class AjusteEstornoImpostoRow
        Inherits Global.System.Data.DataRow
        
        Private tableAjusteEstornoImposto As AjusteEstornoImpostoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAjusteEstornoImposto = CType(Me.Table,AjusteEstornoImpostoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Produto() As String
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.ProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Produto' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.ProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descricao() As String
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.DescricaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descricao' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.DescricaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMovimento() As String
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.DataMovimentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataMovimento' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.DataMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorItem() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.ValorItemColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorItem' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.ValorItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorPis() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.ValorPisColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorPis' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.ValorPisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AliquotaPis() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.AliquotaPisColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AliquotaPis' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.AliquotaPisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorCofins() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.ValorCofinsColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorCofins' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.ValorCofinsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AliquotaCofins() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.AliquotaCofinsColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AliquotaCofins' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.AliquotaCofinsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.ValorICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorICMS' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.ValorICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AliquotaICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.AliquotaICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AliquotaICMS' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.AliquotaICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CSTPisCofins() As String
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.CSTPisCofinsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CSTPisCofins' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.CSTPisCofinsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CSTICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.CSTICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CSTICMS' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.CSTICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorBaseICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.ValorBaseICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorBaseICMS' in table 'AjusteEstornoImposto' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.ValorBaseICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorBase() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.ValorBaseColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorBase' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.ValorBaseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorBaseCofins() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.ValorBaseCofinsColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorBaseCofins' in table 'AjusteEstornoImposto' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.ValorBaseCofinsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PaginaFake() As String
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.PaginaFakeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PaginaFake' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.PaginaFakeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_CRED() As String
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.COD_CREDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_CRED' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.COD_CREDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUM_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableAjusteEstornoImposto.NUM_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_DOC' in table 'AjusteEstornoImposto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAjusteEstornoImposto.NUM_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProdutoNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.ProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProdutoNull()
            Me(Me.tableAjusteEstornoImposto.ProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.DescricaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoNull()
            Me(Me.tableAjusteEstornoImposto.DescricaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataMovimentoNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.DataMovimentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataMovimentoNull()
            Me(Me.tableAjusteEstornoImposto.DataMovimentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorItemNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.ValorItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorItemNull()
            Me(Me.tableAjusteEstornoImposto.ValorItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorPisNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.ValorPisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorPisNull()
            Me(Me.tableAjusteEstornoImposto.ValorPisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAliquotaPisNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.AliquotaPisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAliquotaPisNull()
            Me(Me.tableAjusteEstornoImposto.AliquotaPisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorCofinsNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.ValorCofinsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorCofinsNull()
            Me(Me.tableAjusteEstornoImposto.ValorCofinsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAliquotaCofinsNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.AliquotaCofinsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAliquotaCofinsNull()
            Me(Me.tableAjusteEstornoImposto.AliquotaCofinsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorICMSNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.ValorICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorICMSNull()
            Me(Me.tableAjusteEstornoImposto.ValorICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAliquotaICMSNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.AliquotaICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAliquotaICMSNull()
            Me(Me.tableAjusteEstornoImposto.AliquotaICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCSTPisCofinsNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.CSTPisCofinsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCSTPisCofinsNull()
            Me(Me.tableAjusteEstornoImposto.CSTPisCofinsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCSTICMSNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.CSTICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCSTICMSNull()
            Me(Me.tableAjusteEstornoImposto.CSTICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorBaseICMSNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.ValorBaseICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorBaseICMSNull()
            Me(Me.tableAjusteEstornoImposto.ValorBaseICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorBaseNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.ValorBaseColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorBaseNull()
            Me(Me.tableAjusteEstornoImposto.ValorBaseColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorBaseCofinsNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.ValorBaseCofinsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorBaseCofinsNull()
            Me(Me.tableAjusteEstornoImposto.ValorBaseCofinsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPaginaFakeNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.PaginaFakeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPaginaFakeNull()
            Me(Me.tableAjusteEstornoImposto.PaginaFakeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_CREDNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.COD_CREDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_CREDNull()
            Me(Me.tableAjusteEstornoImposto.COD_CREDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUM_DOCNull() As Boolean
            Return Me.IsNull(Me.tableAjusteEstornoImposto.NUM_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUM_DOCNull()
            Me(Me.tableAjusteEstornoImposto.NUM_DOCColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class InconsistenciasGIARow
        Inherits Global.System.Data.DataRow
        
        Private tableInconsistenciasGIA As InconsistenciasGIADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableInconsistenciasGIA = CType(Me.Table,InconsistenciasGIADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_PART() As String
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.COD_PARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_PART' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.COD_PARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DT_DOC() As Date
            Get
                Try 
                    Return CType(Me(Me.tableInconsistenciasGIA.DT_DOCColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_DOC' in table 'InconsistenciasGIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInconsistenciasGIA.DT_DOCColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FPC_RJRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFPC_RJ.VL_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ICMS' in table 'FPC_RJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFPC_RJ.VL_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ICMS_FCP() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFPC_RJ.VL_ICMS_FCPColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ICMS_FCP' in table 'FPC_RJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFPC_RJ.VL_ICMS_FCPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDT_DOCNull() As Boolean
            Return Me.IsNull(Me.tableFPC_RJ.DT_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDT_DOCNull()
            Me(Me.tableFPC_RJ.DT_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTipoEsNull() As Boolean
            Return Me.IsNull(Me.tableFPC_RJ.TipoEsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTipoEsNull()
            Me(Me.tableFPC_RJ.TipoEsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEspecieNull() As Boolean
            Return Me.IsNull(Me.tableFPC_RJ.EspecieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEspecieNull()
            Me(Me.tableFPC_RJ.EspecieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUM_DOCNull() As Boolean
            Return Me.IsNull(Me.tableFPC_RJ.NUM_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUM_DOCNull()
            Me(Me.tableFPC_RJ.NUM_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSERNull() As Boolean
            Return Me.IsNull(Me.tableFPC_RJ.SERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSERNull()
            Me(Me.tableFPC_RJ.SERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableFPC_RJ.VL_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ITEMNull()
            Me(Me.tableFPC_RJ.VL_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALIQ_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableFPC_RJ.ALIQ_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALIQ_ICMSNull()
            Me(Me.tableFPC_RJ.ALIQ_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALIQ_ICMS_FCPNull() As Boolean
            Return Me.IsNull(Me.tableFPC_RJ.ALIQ_ICMS_FCPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALIQ_ICMS_FCPNull()
            Me(Me.tableFPC_RJ.ALIQ_ICMS_FCPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_BC_ICMS_FCPNull() As Boolean
            Return Me.IsNull(Me.tableFPC_RJ.VL_BC_ICMS_FCPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_BC_ICMS_FCPNull()
            Me(Me.tableFPC_RJ.VL_BC_ICMS_FCPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableFPC_RJ.VL_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ICMSNull()
            Me(Me.tableFPC_RJ.VL_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ICMS_FCPNull() As Boolean
            Return Me.IsNull(Me.tableFPC_RJ.VL_ICMS_FCPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ICMS_FCPNull()
            Me(Me.tableFPC_RJ.VL_ICMS_FCPColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DivergenciasVeiculosUsadosRow
        Inherits Global.System.Data.DataRow
        
        Private tableDivergenciasVeiculosUsados As DivergenciasVeiculosUsadosDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDivergenciasVeiculosUsados = CType(Me.Table,DivergenciasVeiculosUsadosDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Numero() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.NumeroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Numero' in table 'DivergenciasVeiculosUsados' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.NumeroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataEmissao() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.DataEmissaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataEmissao' in table 'DivergenciasVeiculosUsados' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.DataEmissaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodigoProduto() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.CodigoProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoProduto' in table 'DivergenciasVeiculosUsados' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.CodigoProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descricao() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.DescricaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descricao' in table 'DivergenciasVeiculosUsados' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.DescricaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFOP' in table 'DivergenciasVeiculosUsados' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BasePisXML() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.BasePisXMLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BasePisXML' in table 'DivergenciasVeiculosUsados' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.BasePisXMLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AliqPIS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.AliqPISColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AliqPIS' in table 'DivergenciasVeiculosUsados' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.AliqPISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorPIS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.ValorPISColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorPIS' in table 'DivergenciasVeiculosUsados' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.ValorPISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BaseCofinsXML() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.BaseCofinsXMLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BaseCofinsXML' in table 'DivergenciasVeiculosUsados' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.BaseCofinsXMLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AliqCOFINS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.AliqCOFINSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AliqCOFINS' in table 'DivergenciasVeiculosUsados' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.AliqCOFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorCOFINS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.ValorCOFINSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorCOFINS' in table 'DivergenciasVeiculosUsados' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.ValorCOFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BasePisCalculada() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.BasePisCalculadaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BasePisCalculada' in table 'DivergenciasVeiculosUsados' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.BasePisCalculadaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorPisCalculado() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.ValorPisCalculadoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorPisCalculado' in table 'DivergenciasVeiculosUsados' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.ValorPisCalculadoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BaseCofinsCalculada() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.BaseCofinsCalculadaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BaseCofinsCalculada' in table 'DivergenciasVeiculosUsados'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.BaseCofinsCalculadaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorCofinsCalculado() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.ValorCofinsCalculadoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorCofinsCalculado' in table 'DivergenciasVeiculosUsados"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.ValorCofinsCalculadoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DiferencaBasePis() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.DiferencaBasePisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DiferencaBasePis' in table 'DivergenciasVeiculosUsados' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.DiferencaBasePisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DiferencaValorPis() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.DiferencaValorPisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DiferencaValorPis' in table 'DivergenciasVeiculosUsados' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.DiferencaValorPisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DiferencaBaseCofins() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.DiferencaBaseCofinsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DiferencaBaseCofins' in table 'DivergenciasVeiculosUsados'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.DiferencaBaseCofinsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DiferencaValorCofins() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.DiferencaValorCofinsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DiferencaValorCofins' in table 'DivergenciasVeiculosUsados"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.DiferencaValorCofinsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AliqCofinsCadastro() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.AliqCofinsCadastroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AliqCofinsCadastro' in table 'DivergenciasVeiculosUsados' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.AliqCofinsCadastroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AliqPISCadastro() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasVeiculosUsados.AliqPISCadastroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AliqPISCadastro' in table 'DivergenciasVeiculosUsados' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasVeiculosUsados.AliqPISCadastroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.NumeroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNull()
            Me(Me.tableDivergenciasVeiculosUsados.NumeroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.DataEmissaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEmissaoNull()
            Me(Me.tableDivergenciasVeiculosUsados.DataEmissaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodigoProdutoNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.CodigoProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodigoProdutoNull()
            Me(Me.tableDivergenciasVeiculosUsados.CodigoProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.DescricaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoNull()
            Me(Me.tableDivergenciasVeiculosUsados.DescricaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCFOPNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCFOPNull()
            Me(Me.tableDivergenciasVeiculosUsados.CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBasePisXMLNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.BasePisXMLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBasePisXMLNull()
            Me(Me.tableDivergenciasVeiculosUsados.BasePisXMLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAliqPISNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.AliqPISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAliqPISNull()
            Me(Me.tableDivergenciasVeiculosUsados.AliqPISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorPISNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.ValorPISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorPISNull()
            Me(Me.tableDivergenciasVeiculosUsados.ValorPISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBaseCofinsXMLNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.BaseCofinsXMLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBaseCofinsXMLNull()
            Me(Me.tableDivergenciasVeiculosUsados.BaseCofinsXMLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAliqCOFINSNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.AliqCOFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAliqCOFINSNull()
            Me(Me.tableDivergenciasVeiculosUsados.AliqCOFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorCOFINSNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.ValorCOFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorCOFINSNull()
            Me(Me.tableDivergenciasVeiculosUsados.ValorCOFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBasePisCalculadaNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.BasePisCalculadaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBasePisCalculadaNull()
            Me(Me.tableDivergenciasVeiculosUsados.BasePisCalculadaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorPisCalculadoNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.ValorPisCalculadoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorPisCalculadoNull()
            Me(Me.tableDivergenciasVeiculosUsados.ValorPisCalculadoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBaseCofinsCalculadaNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.BaseCofinsCalculadaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBaseCofinsCalculadaNull()
            Me(Me.tableDivergenciasVeiculosUsados.BaseCofinsCalculadaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorCofinsCalculadoNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.ValorCofinsCalculadoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorCofinsCalculadoNull()
            Me(Me.tableDivergenciasVeiculosUsados.ValorCofinsCalculadoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiferencaBasePisNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.DiferencaBasePisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiferencaBasePisNull()
            Me(Me.tableDivergenciasVeiculosUsados.DiferencaBasePisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiferencaValorPisNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasVeiculosUsados.DiferencaValorPisColumn)
        End Function
        
    End Class
    
End Class

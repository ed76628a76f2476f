Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AnaliseICMSProprioRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CADPROD_ICMSReducOpeInt() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.CADPROD_ICMSReducOpeIntColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CADPROD_ICMSReducOpeInt' in table 'AnaliseICMSProprio' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.CADPROD_ICMSReducOpeIntColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CADPROD_VL_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.CADPROD_VL_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CADPROD_VL_ICMS' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.CADPROD_VL_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DIFERENCA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.DIFERENCAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DIFERENCA' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.DIFERENCAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XML_CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.XML_CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XML_CFOP' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.XML_CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CST_Observavao() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.CST_ObservavaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CST_Observavao' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.CST_ObservavaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BaseCalculo_Observavao() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.BaseCalculo_ObservavaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BaseCalculo_Observavao' in table 'AnaliseICMSProprio' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.BaseCalculo_ObservavaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Aliquota_Observacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.Aliquota_ObservacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Aliquota_Observacao' in table 'AnaliseICMSProprio' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.Aliquota_ObservacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDT_DOCNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.DT_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDT_DOCNull()
            Me(Me.tableAnaliseICMSProprio.DT_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUM_DOCNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.NUM_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUM_DOCNull()
            Me(Me.tableAnaliseICMSProprio.NUM_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_PARTNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.COD_PARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_PARTNull()
            Me(Me.tableAnaliseICMSProprio.COD_PARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR150_PART_NOMENull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.R150_PART_NOMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR150_PART_NOMENull()
            Me(Me.tableAnaliseICMSProprio.R150_PART_NOMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUsoItemNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.UsoItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUsoItemNull()
            Me(Me.tableAnaliseICMSProprio.UsoItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR150_PART_UFNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.R150_PART_UFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR150_PART_UFNull()
            Me(Me.tableAnaliseICMSProprio.R150_PART_UFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAtiv39ICMSNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.Ativ39ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAtiv39ICMSNull()
            Me(Me.tableAnaliseICMSProprio.Ativ39ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNCMNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.NCMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNCMNull()
            Me(Me.tableAnaliseICMSProprio.NCMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_NUM_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.C170_NUM_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_NUM_ITEMNull()
            Me(Me.tableAnaliseICMSProprio.C170_NUM_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_COD_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.C170_COD_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_COD_ITEMNull()
            Me(Me.tableAnaliseICMSProprio.C170_COD_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_DESCR_COMPLNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.C170_DESCR_COMPLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_DESCR_COMPLNull()
            Me(Me.tableAnaliseICMSProprio.C170_DESCR_COMPLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_CFOPNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.C170_CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_CFOPNull()
            Me(Me.tableAnaliseICMSProprio.C170_CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_CST_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.C170_CST_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_CST_ICMSNull()
            Me(Me.tableAnaliseICMSProprio.C170_CST_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_BC_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.C170_VL_BC_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_BC_ICMSNull()
            Me(Me.tableAnaliseICMSProprio.C170_VL_BC_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_ALIQ_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.C170_ALIQ_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_ALIQ_ICMSNull()
            Me(Me.tableAnaliseICMSProprio.C170_ALIQ_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_ICMSReducOpeIntNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.C170_ICMSReducOpeIntColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_ICMSReducOpeIntNull()
            Me(Me.tableAnaliseICMSProprio.C170_ICMSReducOpeIntColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.C170_VL_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_ICMSNull()
            Me(Me.tableAnaliseICMSProprio.C170_VL_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCADPROD_CST_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.CADPROD_CST_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCADPROD_CST_ICMSNull()
            Me(Me.tableAnaliseICMSProprio.CADPROD_CST_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCADPROD_VL_BC_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.CADPROD_VL_BC_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCADPROD_VL_BC_ICMSNull()
            Me(Me.tableAnaliseICMSProprio.CADPROD_VL_BC_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCADPROD_ALIQ_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.CADPROD_ALIQ_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCADPROD_ALIQ_ICMSNull()
            Me(Me.tableAnaliseICMSProprio.CADPROD_ALIQ_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCADPROD_ICMSReducOpeIntNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.CADPROD_ICMSReducOpeIntColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCADPROD_ICMSReducOpeIntNull()
            Me(Me.tableAnaliseICMSProprio.CADPROD_ICMSReducOpeIntColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCADPROD_VL_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.CADPROD_VL_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCADPROD_VL_ICMSNull()
            Me(Me.tableAnaliseICMSProprio.CADPROD_VL_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDIFERENCANull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.DIFERENCAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDIFERENCANull()
            Me(Me.tableAnaliseICMSProprio.DIFERENCAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXML_CFOPNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.XML_CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXML_CFOPNull()
            Me(Me.tableAnaliseICMSProprio.XML_CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCST_ObservavaoNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.CST_ObservavaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCST_ObservavaoNull()
            Me(Me.tableAnaliseICMSProprio.CST_ObservavaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBaseCalculo_ObservavaoNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.BaseCalculo_ObservavaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBaseCalculo_ObservavaoNull()
            Me(Me.tableAnaliseICMSProprio.BaseCalculo_ObservavaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAliquota_ObservacaoNull() As Boolean
            Return Me.IsNull(Me.tableAnaliseICMSProprio.Aliquota_ObservacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAliquota_ObservacaoNull()
            Me(Me.tableAnaliseICMSProprio.Aliquota_ObservacaoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class InterestaduaisUso3_4Row
        Inherits Global.System.Data.DataRow
        
        Private tableInterestaduaisUso3_4 As InterestaduaisUso3_4DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableInterestaduaisUso3_4 = CType(Me.Table,InterestaduaisUso3_4DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DT_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.DT_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_DOC' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.DT_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUM_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.NUM_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_DOC' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.NUM_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_PART() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.COD_PARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_PART' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.COD_PARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R150_PART_NOME() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.R150_PART_NOMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R150_PART_NOME' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.R150_PART_NOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UsoItem() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.UsoItemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UsoItem' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.UsoItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R150_PART_UF() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.R150_PART_UFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R150_PART_UF' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.R150_PART_UFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ativ39ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.Ativ39ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ativ39ICMS' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.Ativ39ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NCM() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.NCMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NCM' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.NCMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_NUM_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.C170_NUM_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_NUM_ITEM' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.C170_NUM_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_COD_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.C170_COD_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_COD_ITEM' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.C170_COD_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_DESCR_COMPL() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.C170_DESCR_COMPLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_DESCR_COMPL' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.C170_DESCR_COMPLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.C170_CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_CFOP' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.C170_CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_CST_ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.C170_CST_ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_CST_ICMS' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.C170_CST_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_BC_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.C170_VL_BC_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_BC_ICMS' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.C170_VL_BC_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_ALIQ_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInterestaduaisUso3_4.C170_ALIQ_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_ALIQ_ICMS' in table 'InterestaduaisUso3_4' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterestaduaisUso3_4.C170_ALIQ_ICMSColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

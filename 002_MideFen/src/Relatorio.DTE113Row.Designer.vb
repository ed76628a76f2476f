Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DTE113Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCR_COMPL() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.DESCR_COMPLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DESCR_COMPL' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.DESCR_COMPLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQ_PART() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.ALIQ_PARTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQ_PART' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.ALIQ_PARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.VL_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ICMS' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.VL_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CST_ICMS_() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.CST_ICMS_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CST_ICMS ' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.CST_ICMS_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_BC_ICMS_ST() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.VL_BC_ICMS_STColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_BC_ICMS_ST' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.VL_BC_ICMS_STColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQ_ST() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.ALIQ_STColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQ_ST' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.ALIQ_STColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ICMS_ST() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.VL_ICMS_STColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ICMS_ST' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.VL_ICMS_STColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFOP' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_OPR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.VL_OPRColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_OPR' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.VL_OPRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CFOP_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.CFOP_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFOP_ITEM' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.CFOP_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_SIT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.COD_SITColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_SIT' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.COD_SITColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraEvento() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.DataHoraEventoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraEvento' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.DataHoraEventoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CSTVar() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.CSTVarColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CSTVar' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.CSTVarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ICMSAliqFinalOpeIntVar() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.ICMSAliqFinalOpeIntVarColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ICMSAliqFinalOpeIntVar' in table 'DTE113' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.ICMSAliqFinalOpeIntVarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ICMS_CalcVar() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.VL_ICMS_CalcVarColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ICMS_CalcVar' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.VL_ICMS_CalcVarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_Diferenca() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.VL_DiferencaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_Diferenca' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.VL_DiferencaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescricaoEvento() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.DescricaoEventoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescricaoEvento' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.DescricaoEventoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataInutilizacaoNFE() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.DataInutilizacaoNFEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataInutilizacaoNFE' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.DataInutilizacaoNFEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_BC_ICMS_Calc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.VL_BC_ICMS_CalcColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_BC_ICMS_Calc' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.VL_BC_ICMS_CalcColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_AJ_APUR() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.COD_AJ_APURColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_AJ_APUR' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.COD_AJ_APURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UsoItem() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.UsoItemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UsoItem' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.UsoItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_Creditar() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.VL_CreditarColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_Creditar' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.VL_CreditarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AliquotaEfetivaReducao() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.AliquotaEfetivaReducaoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AliquotaEfetivaReducao' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.AliquotaEfetivaReducaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Aliq_ICMS_Estorno() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.Aliq_ICMS_EstornoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQ_ICMS_Estorno' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.Aliq_ICMS_EstornoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ICMS_Estorno() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.VL_ICMS_EstornoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ICMS_Estorno' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.VL_ICMS_EstornoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUM_DOCReferenciado() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.NUM_DOCReferenciadoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_DOCReferenciado' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.NUM_DOCReferenciadoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConvenioProtocolo() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.ConvenioProtocoloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConvenioProtocolo' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.ConvenioProtocoloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SAIDACSTpEstorno() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.SAIDACSTpEstornoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SAIDACSTpEstorno' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.SAIDACSTpEstornoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ICMSReducOpeInterEst() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.ICMSReducOpeInterEstColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ICMSReducOpeInterEst' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.ICMSReducOpeInterEstColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumeroOrdem() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.NumeroOrdemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NumeroOrdem' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.NumeroOrdemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ativ39ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.Ativ39ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ativ39ICMS' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.Ativ39ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Acima24() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.Acima24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Acima24' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.Acima24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E113() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.E113Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E113' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.E113Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AliquotaSN() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.AliquotaSNColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AliquotaSN' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.AliquotaSNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CreditoSN() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.CreditoSNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CreditoSN' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.CreditoSNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DiferencaSN() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.DiferencaSNColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DiferencaSN' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.DiferencaSNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DiferencaTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.DiferencaTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DiferencaTotal' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.DiferencaTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorCredICMSSimplesNac() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.ValorCredICMSSimplesNacColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorCredICMSSimplesNac' in table 'DTE113' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.ValorCredICMSSimplesNacColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obs1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.obs1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obs1' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.obs1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obs2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.obs2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obs2' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.obs2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obs3() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.obs3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obs3' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.obs3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obs4() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.obs4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obs4' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.obs4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obs5() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.obs5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obs5' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.obs5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property osb6() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTE113.osb6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'osb6' in table 'DTE113' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTE113.osb6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_PARTNull() As Boolean
            Return Me.IsNull(Me.tableDTE113.COD_PARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_PARTNull()
            Me(Me.tableDTE113.COD_PARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_MODNull() As Boolean
            Return Me.IsNull(Me.tableDTE113.COD_MODColumn)
        End Function
        
    End Class
    
End Class

Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Buffer_C800Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUM_CFE() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.NUM_CFEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_CFE' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.NUM_CFEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DT_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.DT_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_DOC' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.DT_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumeroCaixa() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.NumeroCaixaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NumeroCaixa' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.NumeroCaixaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJ_CPF() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.CNPJ_CPFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJ_CPF' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.CNPJ_CPFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_CFE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.VL_CFEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_CFE' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.VL_CFEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C800_VL_PIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.C800_VL_PISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C800_VL_PIS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.C800_VL_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C800_VL_COFINS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.C800_VL_COFINSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C800_VL_COFINS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.C800_VL_COFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C800_VL_DESC() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.C800_VL_DESCColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C800_VL_DESC' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.C800_VL_DESCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C800_VL_MERC() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.C800_VL_MERCColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C800_VL_MERC' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.C800_VL_MERCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C800_VL_OUT_DA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.C800_VL_OUT_DAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C800_VL_OUT_DA' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.C800_VL_OUT_DAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C800_VL_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.C800_VL_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C800_VL_ICMS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.C800_VL_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C800_VL_PIS_ST() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.C800_VL_PIS_STColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C800_VL_PIS_ST' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.C800_VL_PIS_STColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C800_VL_COFINS_ST() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.C800_VL_COFINS_STColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C800_VL_COFINS_ST' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.C800_VL_COFINS_STColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CST_ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.CST_ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CST_ICMS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.CST_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFOP' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQ_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.ALIQ_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQ_ICMS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.ALIQ_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ITEM() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.VL_ITEMColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ITEM' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.VL_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_BC_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.VL_BC_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_BC_ICMS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.VL_BC_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.VL_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ICMS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.VL_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_OBS() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.COD_OBSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_OBS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.COD_OBSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ITEM_REF_SPED() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.COD_ITEM_REF_SPEDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_ITEM_REF_SPED' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.COD_ITEM_REF_SPEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.COD_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_ITEM' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.COD_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NCM() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.NCMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NCM' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.NCMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descricao() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.DescricaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descricao' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.DescricaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EAN() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.EANColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EAN' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.EANColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNID() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.UNIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UNID' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.UNIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NatRec() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.NatRecColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NatRec' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.NatRecColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodContribuicao() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.CodContribuicaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodContribuicao' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.CodContribuicaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CST_PIS() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.CST_PISColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CST_PIS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.CST_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_BC_PIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.VL_BC_PISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_BC_PIS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.VL_BC_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANT_BC_PIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.QUANT_BC_PISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QUANT_BC_PIS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.QUANT_BC_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQ_PIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.ALIQ_PISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQ_PIS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.ALIQ_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQ_PIS_QUANT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.ALIQ_PIS_QUANTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQ_PIS_QUANT' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.ALIQ_PIS_QUANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_PIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.VL_PISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_PIS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.VL_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CST_COFINS() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.CST_COFINSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CST_COFINS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.CST_COFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_BC_COFINS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.VL_BC_COFINSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_BC_COFINS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.VL_BC_COFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANT_BC_COFINS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.QUANT_BC_COFINSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QUANT_BC_COFINS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.QUANT_BC_COFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQ_COFINS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.ALIQ_COFINSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQ_COFINS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.ALIQ_COFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQ_COFINS_QUANT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.ALIQ_COFINS_QUANTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQ_COFINS_QUANT' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.ALIQ_COFINS_QUANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_COFINS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.VL_COFINSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_COFINS' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.VL_COFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_CTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.COD_CTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_CTA' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.COD_CTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P100_COD_ATIV_ECON() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.P100_COD_ATIV_ECONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P100_COD_ATIV_ECON' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.P100_COD_ATIV_ECONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OKNaoConverteDePara() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.OKNaoConverteDeParaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OKNaoConverteDePara' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.OKNaoConverteDeParaColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

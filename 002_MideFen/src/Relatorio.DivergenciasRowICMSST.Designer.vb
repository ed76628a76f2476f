Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DIVERGENCIASRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_BC_ICMS_CADPROD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.VL_BC_ICMS_CADPRODColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_BC_ICMS_CADPROD' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.VL_BC_ICMS_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CADPROD_ICMSREDUCOPEINT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.CADPROD_ICMSREDUCOPEINTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CADPROD_ICMSREDUCOPEINT' in table 'DIVERGENCIAS' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.CADPROD_ICMSREDUCOPEINTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_CFOP' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HEADER() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.HEADERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HEADER' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.HEADERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TITLE_REPORT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.TITLE_REPORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TITLE_REPORT' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.TITLE_REPORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C470_COD_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C470_COD_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C470_COD_ITEM' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C470_COD_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C481_CST_PIS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C481_CST_PISColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C481_CST_PIS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C481_CST_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C481_ALIQ_PIS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C481_ALIQ_PISColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C481_ALIQ_PIS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C481_ALIQ_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C481_CST_COFINS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C481_CST_COFINSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C481_CST_COFINS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C481_CST_COFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C481_ALIQ_COFINS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C481_ALIQ_COFINSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C481_ALIQ_COFINS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C481_ALIQ_COFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C405_DT_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C405_DT_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C405_DT_DOC' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C405_DT_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LRealPISAliqSaida() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.LRealPISAliqSaidaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LRealPISAliqSaida' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.LRealPISAliqSaidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LRealCOFINSAliqSaida() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.LRealCOFINSAliqSaidaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LRealCOFINSAliqSaida' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.LRealCOFINSAliqSaidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DIF_VL_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.DIF_VL_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DIF_VL_ICMS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.DIF_VL_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ECF_FAB() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.ECF_FABColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ECF_FAB' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.ECF_FABColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ativ39ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.Ativ39ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ativ39ICMS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.Ativ39ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OrigemMercadoria() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.OrigemMercadoriaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OrigemMercadoria' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.OrigemMercadoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IVA_XML() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.IVA_XMLColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IVA_XML' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.IVA_XMLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IVAAjustado_CADPROD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.IVAAjustado_CADPRODColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IVAAjustado_CADPROD' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.IVAAjustado_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IVAOpeInt_CADPROD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.IVAOpeInt_CADPRODColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IVAOpeInt_CADPROD' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.IVAOpeInt_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_BC_ICMS_ST() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_VL_BC_ICMS_STColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_BC_ICMS_ST' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_VL_BC_ICMS_STColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_ICMS_ST() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_VL_ICMS_STColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_ICMS_ST' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_VL_ICMS_STColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_BC_ICMS_ST_CADPROD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.VL_BC_ICMS_ST_CADPRODColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_BC_ICMS_ST_CADPROD' in table 'DIVERGENCIAS' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.VL_BC_ICMS_ST_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ICMSAliqOpeInt_CADPROD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.ICMSAliqOpeInt_CADPRODColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ICMSAliqOpeInt_CADPROD' in table 'DIVERGENCIAS' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.ICMSAliqOpeInt_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ICMS_ST_CADPROD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.VL_ICMS_ST_CADPRODColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ICMS_ST_CADPROD' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.VL_ICMS_ST_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DIF_VL_ICMS_ST() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.DIF_VL_ICMS_STColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DIF_VL_ICMS_ST' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.DIF_VL_ICMS_STColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ICMSValorPauta() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.ICMSValorPautaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ICMSValorPauta' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.ICMSValorPautaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R200_COD_NCM() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.R200_COD_NCMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R200_COD_NCM' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.R200_COD_NCMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_OUT_DA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_VL_OUT_DAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_OUT_DA' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_VL_OUT_DAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IVAAjustadoImp_CADPROD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.IVAAjustadoImp_CADPRODColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IVAAjustadoImp_CADPROD' in table 'DIVERGENCIAS' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.IVAAjustadoImp_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_OPER() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.VL_OPERColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_OPER' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.VL_OPERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_FRT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_VL_FRTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_FRT' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_VL_FRTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_SEG() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_VL_SEGColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_SEG' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_VL_SEGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_CST_PIS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_CST_PISColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_CST_PIS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_CST_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConvenioProtocolo() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.ConvenioProtocoloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConvenioProtocolo' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.ConvenioProtocoloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E113() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.E113Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E113' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.E113Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalE113() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.TotalE113Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalE113' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.TotalE113Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_CST_COFINS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_CST_COFINSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_CST_COFINS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_CST_COFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XML_ALIQ_PIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.XML_ALIQ_PISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XML_ALIQ_PIS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.XML_ALIQ_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XML_ALIQ_COFINS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.XML_ALIQ_COFINSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XML_ALIQ_COFINS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.XML_ALIQ_COFINSColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

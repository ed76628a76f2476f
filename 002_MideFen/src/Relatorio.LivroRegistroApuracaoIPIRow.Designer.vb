Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DIVERGENCIASRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_BC_ICMS_ST_CADPRODNull()
            Me(Me.tableDIVERGENCIAS.VL_BC_ICMS_ST_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsICMSAliqOpeInt_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.ICMSAliqOpeInt_CADPRODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetICMSAliqOpeInt_CADPRODNull()
            Me(Me.tableDIVERGENCIAS.ICMSAliqOpeInt_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ICMS_ST_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.VL_ICMS_ST_CADPRODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ICMS_ST_CADPRODNull()
            Me(Me.tableDIVERGENCIAS.VL_ICMS_ST_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDIF_VL_ICMS_STNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.DIF_VL_ICMS_STColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDIF_VL_ICMS_STNull()
            Me(Me.tableDIVERGENCIAS.DIF_VL_ICMS_STColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsICMSValorPautaNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.ICMSValorPautaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetICMSValorPautaNull()
            Me(Me.tableDIVERGENCIAS.ICMSValorPautaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR200_COD_NCMNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.R200_COD_NCMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR200_COD_NCMNull()
            Me(Me.tableDIVERGENCIAS.R200_COD_NCMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_OUT_DANull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_VL_OUT_DAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_OUT_DANull()
            Me(Me.tableDIVERGENCIAS.C170_VL_OUT_DAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIVAAjustadoImp_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.IVAAjustadoImp_CADPRODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIVAAjustadoImp_CADPRODNull()
            Me(Me.tableDIVERGENCIAS.IVAAjustadoImp_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_OPERNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.VL_OPERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_OPERNull()
            Me(Me.tableDIVERGENCIAS.VL_OPERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_FRTNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_VL_FRTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_FRTNull()
            Me(Me.tableDIVERGENCIAS.C170_VL_FRTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_SEGNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_VL_SEGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_SEGNull()
            Me(Me.tableDIVERGENCIAS.C170_VL_SEGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_CST_PISNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_CST_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_CST_PISNull()
            Me(Me.tableDIVERGENCIAS.C170_CST_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConvenioProtocoloNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.ConvenioProtocoloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConvenioProtocoloNull()
            Me(Me.tableDIVERGENCIAS.ConvenioProtocoloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE113Null() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.E113Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE113Null()
            Me(Me.tableDIVERGENCIAS.E113Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalE113Null() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.TotalE113Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalE113Null()
            Me(Me.tableDIVERGENCIAS.TotalE113Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_CST_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.C170_CST_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_CST_COFINSNull()
            Me(Me.tableDIVERGENCIAS.C170_CST_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXML_ALIQ_PISNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.XML_ALIQ_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXML_ALIQ_PISNull()
            Me(Me.tableDIVERGENCIAS.XML_ALIQ_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXML_ALIQ_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.XML_ALIQ_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXML_ALIQ_COFINSNull()
            Me(Me.tableDIVERGENCIAS.XML_ALIQ_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAliq_PIS_EscrNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.Aliq_PIS_EscrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAliq_PIS_EscrNull()
            Me(Me.tableDIVERGENCIAS.Aliq_PIS_EscrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAliq_COFINS_EscrNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS.Aliq_COFINS_EscrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAliq_COFINS_EscrNull()
            Me(Me.tableDIVERGENCIAS.Aliq_COFINS_EscrColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class Livro_E_SRow
        Inherits Global.System.Data.DataRow
        
        Private tableLivro_E_S As Livro_E_SDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLivro_E_S = CType(Me.Table,Livro_E_SDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Pagina() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_E_S.PaginaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Pagina' in table 'Livro_E_S' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_E_S.PaginaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Texto() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_E_S.TextoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Texto' in table 'Livro_E_S' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_E_S.TextoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPaginaNull() As Boolean
            Return Me.IsNull(Me.tableLivro_E_S.PaginaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPaginaNull()
            Me(Me.tableLivro_E_S.PaginaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTextoNull() As Boolean
            Return Me.IsNull(Me.tableLivro_E_S.TextoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTextoNull()
            Me(Me.tableLivro_E_S.TextoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class Livro_RegistroApuracaoIPIRow
        Inherits Global.System.Data.DataRow
        
        Private tableLivro_RegistroApuracaoIPI As Livro_RegistroApuracaoIPIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLivro_RegistroApuracaoIPI = CType(Me.Table,Livro_RegistroApuracaoIPIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GRU01() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.GRU01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GRU01' in table 'Livro_RegistroApuracaoIPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.GRU01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_CONTABIL() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.VL_CONTABILColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_CONTABIL' in table 'Livro_RegistroApuracaoIPI' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.VL_CONTABILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_IPI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.VL_IPIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_IPI' in table 'Livro_RegistroApuracaoIPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.VL_IPIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_BC_IPI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.VL_BC_IPIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_BC_IPI' in table 'Livro_RegistroApuracaoIPI' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.VL_BC_IPIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ISENTOS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.VL_ISENTOSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ISENTOS' in table 'Livro_RegistroApuracaoIPI' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.VL_ISENTOSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_OUTRAS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.VL_OUTRASColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_OUTRAS' in table 'Livro_RegistroApuracaoIPI' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.VL_OUTRASColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GRU02() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.GRU02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GRU02' in table 'Livro_RegistroApuracaoIPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.GRU02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TIPODOCUMENTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.TIPODOCUMENTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TipoDocumento' in table 'Livro_RegistroApuracaoIPI' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.TIPODOCUMENTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MES() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.MESColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MES' in table 'Livro_RegistroApuracaoIPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.MESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property [COMPETENCIA]() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.COMPETENCIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COMPETENCIA' in table 'Livro_RegistroApuracaoIPI' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.COMPETENCIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Layout() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.LayoutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Layout' in table 'Livro_RegistroApuracaoIPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.LayoutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Folha() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.FolhaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Folha' in table 'Livro_RegistroApuracaoIPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.FolhaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescGRU01() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.DescGRU01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescGRU01' in table 'Livro_RegistroApuracaoIPI' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.DescGRU01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESC_COMP() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.DESC_COMPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DESC_COMP' in table 'Livro_RegistroApuracaoIPI' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.DESC_COMPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_AJUSTE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.VL_AJUSTEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_AJUSTE' in table 'Livro_RegistroApuracaoIPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.VL_AJUSTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_TOPICO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoIPI.VL_TOPICOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_TOPICO' in table 'Livro_RegistroApuracaoIPI' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoIPI.VL_TOPICOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGRU01Null() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.GRU01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGRU01Null()
            Me(Me.tableLivro_RegistroApuracaoIPI.GRU01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_CONTABILNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.VL_CONTABILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_CONTABILNull()
            Me(Me.tableLivro_RegistroApuracaoIPI.VL_CONTABILColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_IPINull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.VL_IPIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_IPINull()
            Me(Me.tableLivro_RegistroApuracaoIPI.VL_IPIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_BC_IPINull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.VL_BC_IPIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_BC_IPINull()
            Me(Me.tableLivro_RegistroApuracaoIPI.VL_BC_IPIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ISENTOSNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.VL_ISENTOSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ISENTOSNull()
            Me(Me.tableLivro_RegistroApuracaoIPI.VL_ISENTOSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_OUTRASNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.VL_OUTRASColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_OUTRASNull()
            Me(Me.tableLivro_RegistroApuracaoIPI.VL_OUTRASColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGRU02Null() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.GRU02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGRU02Null()
            Me(Me.tableLivro_RegistroApuracaoIPI.GRU02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTIPODOCUMENTONull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.TIPODOCUMENTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTIPODOCUMENTONull()
            Me(Me.tableLivro_RegistroApuracaoIPI.TIPODOCUMENTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMESNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.MESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMESNull()
            Me(Me.tableLivro_RegistroApuracaoIPI.MESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMPETENCIANull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.COMPETENCIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMPETENCIANull()
            Me(Me.tableLivro_RegistroApuracaoIPI.COMPETENCIAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLayoutNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.LayoutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLayoutNull()
            Me(Me.tableLivro_RegistroApuracaoIPI.LayoutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFolhaNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.FolhaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFolhaNull()
            Me(Me.tableLivro_RegistroApuracaoIPI.FolhaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class

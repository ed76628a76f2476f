Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DIVERGENCIAS_IPIRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.C170_CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_CFOP' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.C170_CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R200_COD_NCM() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.R200_COD_NCMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R200_COD_NCM' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.R200_COD_NCMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_BC_IPI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.C170_VL_BC_IPIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_BC_IPI' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.C170_VL_BC_IPIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_ALIQ_IPI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.C170_ALIQ_IPIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_ALIQ_IPI' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.C170_ALIQ_IPIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_IPI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.C170_VL_IPIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_IPI' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.C170_VL_IPIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BCIPI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.BCIPIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BCIPI' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.BCIPIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_ALIQ_IPI_CADPROD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.C170_ALIQ_IPI_CADPRODColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_ALIQ_IPI_CADPROD' in table 'DIVERGENCIAS_IPI' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.C170_ALIQ_IPI_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VLIPI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.VLIPIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VLIPI' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.VLIPIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DIFERENCA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.DIFERENCAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DIFERENCA' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.DIFERENCAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DT_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.DT_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_DOC' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.DT_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_PART() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.COD_PARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_PART' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.COD_PARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R150_PART_NOME() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.R150_PART_NOMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R150_PART_NOME' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.R150_PART_NOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CST_IPI_CAD() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.CST_IPI_CADColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CST_IPI_CAD' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.CST_IPI_CADColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CST_IPI_XML() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.CST_IPI_XMLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CST_IPI_XML' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.CST_IPI_XMLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUM_DOCNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.NUM_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUM_DOCNull()
            Me(Me.tableDIVERGENCIAS_IPI.NUM_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsATIVIDADENull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.ATIVIDADEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetATIVIDADENull()
            Me(Me.tableDIVERGENCIAS_IPI.ATIVIDADEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_COD_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.C170_COD_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_COD_ITEMNull()
            Me(Me.tableDIVERGENCIAS_IPI.C170_COD_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_DESCR_COMPLNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.C170_DESCR_COMPLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_DESCR_COMPLNull()
            Me(Me.tableDIVERGENCIAS_IPI.C170_DESCR_COMPLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_CFOPNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.C170_CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_CFOPNull()
            Me(Me.tableDIVERGENCIAS_IPI.C170_CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR200_COD_NCMNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.R200_COD_NCMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR200_COD_NCMNull()
            Me(Me.tableDIVERGENCIAS_IPI.R200_COD_NCMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_BC_IPINull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.C170_VL_BC_IPIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_BC_IPINull()
            Me(Me.tableDIVERGENCIAS_IPI.C170_VL_BC_IPIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_ALIQ_IPINull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.C170_ALIQ_IPIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_ALIQ_IPINull()
            Me(Me.tableDIVERGENCIAS_IPI.C170_ALIQ_IPIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_VL_IPINull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.C170_VL_IPIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_VL_IPINull()
            Me(Me.tableDIVERGENCIAS_IPI.C170_VL_IPIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBCIPINull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.BCIPIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBCIPINull()
            Me(Me.tableDIVERGENCIAS_IPI.BCIPIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC170_ALIQ_IPI_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.C170_ALIQ_IPI_CADPRODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC170_ALIQ_IPI_CADPRODNull()
            Me(Me.tableDIVERGENCIAS_IPI.C170_ALIQ_IPI_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVLIPINull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.VLIPIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVLIPINull()
            Me(Me.tableDIVERGENCIAS_IPI.VLIPIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDIFERENCANull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.DIFERENCAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDIFERENCANull()
            Me(Me.tableDIVERGENCIAS_IPI.DIFERENCAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDT_DOCNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.DT_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDT_DOCNull()
            Me(Me.tableDIVERGENCIAS_IPI.DT_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_PARTNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.COD_PARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_PARTNull()
            Me(Me.tableDIVERGENCIAS_IPI.COD_PARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR150_PART_NOMENull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.R150_PART_NOMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR150_PART_NOMENull()
            Me(Me.tableDIVERGENCIAS_IPI.R150_PART_NOMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCST_IPI_CADNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.CST_IPI_CADColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCST_IPI_CADNull()
            Me(Me.tableDIVERGENCIAS_IPI.CST_IPI_CADColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCST_IPI_XMLNull() As Boolean
            Return Me.IsNull(Me.tableDIVERGENCIAS_IPI.CST_IPI_XMLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCST_IPI_XMLNull()
            Me(Me.tableDIVERGENCIAS_IPI.CST_IPI_XMLColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class NFEEventosRow
        Inherits Global.System.Data.DataRow
        
        Private tableNFEEventos As NFEEventosDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableNFEEventos = CType(Me.Table,NFEEventosDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SER() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.SERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SER' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.SERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DT_DOC() As Date
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.DT_DOCColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_DOC' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.DT_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUM_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.NUM_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_DOC' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.NUM_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_PART() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.COD_PARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_PART' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.COD_PARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R150_PART_NOME() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.R150_PART_NOMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R150_PART_NOME' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.R150_PART_NOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R150_PART_UF() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.R150_PART_UFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R150_PART_UF' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.R150_PART_UFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_DOC() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.VL_DOCColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_DOC' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.VL_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraEvento() As Date
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.DataHoraEventoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraEvento' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.DataHoraEventoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescricaoEvento() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.DescricaoEventoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescricaoEvento' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.DescricaoEventoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraConsultaEventoRobo() As Date
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.DataHoraConsultaEventoRoboColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraConsultaEventoRobo' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.DataHoraConsultaEventoRoboColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UsuarioDaManifestacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.UsuarioDaManifestacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UsuarioDaManifestacao' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.UsuarioDaManifestacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DiasDoEventoPosEmissao() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.DiasDoEventoPosEmissaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DiasDoEventoPosEmissao' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.DiasDoEventoPosEmissaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJCPFEmitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.CNPJCPFEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJCPFEmitente' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.CNPJCPFEmitenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocialEmitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.RazaoSocialEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocialEmitente' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.RazaoSocialEmitenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UFEmitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEEventos.UFEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UFEmitente' in table 'NFEEventos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEEventos.UFEmitenteColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

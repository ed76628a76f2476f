Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RelCarneEntradasRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXML_CSTNull()
            Me(Me.tableRelCarneEntradas.XML_CSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXML_VL_BASENull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.XML_VL_BASEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXML_VL_BASENull()
            Me(Me.tableRelCarneEntradas.XML_VL_BASEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXML_ALIQNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.XML_ALIQColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXML_ALIQNull()
            Me(Me.tableRelCarneEntradas.XML_ALIQColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXML_REDUCNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.XML_REDUCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXML_REDUCNull()
            Me(Me.tableRelCarneEntradas.XML_REDUCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXML_VL_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.XML_VL_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXML_VL_ICMSNull()
            Me(Me.tableRelCarneEntradas.XML_VL_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCADPROD_CSTNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.CADPROD_CSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCADPROD_CSTNull()
            Me(Me.tableRelCarneEntradas.CADPROD_CSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCADPROD_VL_BASENull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.CADPROD_VL_BASEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCADPROD_VL_BASENull()
            Me(Me.tableRelCarneEntradas.CADPROD_VL_BASEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCADPROD_ALIQNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.CADPROD_ALIQColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCADPROD_ALIQNull()
            Me(Me.tableRelCarneEntradas.CADPROD_ALIQColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCADPROD_REDUCNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.CADPROD_REDUCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCADPROD_REDUCNull()
            Me(Me.tableRelCarneEntradas.CADPROD_REDUCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCADPROD_VL_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.CADPROD_VL_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCADPROD_VL_ICMSNull()
            Me(Me.tableRelCarneEntradas.CADPROD_VL_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDIFERENCANull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.DIFERENCAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDIFERENCANull()
            Me(Me.tableRelCarneEntradas.DIFERENCAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCADPROD_VL_ICMS_PAUTANull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.CADPROD_VL_ICMS_PAUTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCADPROD_VL_ICMS_PAUTANull()
            Me(Me.tableRelCarneEntradas.CADPROD_VL_ICMS_PAUTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocialNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.RazaoSocialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocialNull()
            Me(Me.tableRelCarneEntradas.RazaoSocialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmitenteNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.EmitenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmitenteNull()
            Me(Me.tableRelCarneEntradas.EmitenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsObservacaoNull() As Boolean
            Return Me.IsNull(Me.tableRelCarneEntradas.ObservacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetObservacaoNull()
            Me(Me.tableRelCarneEntradas.ObservacaoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CalculoDeRessarcimentoRow
        Inherits Global.System.Data.DataRow
        
        Private tableCalculoDeRessarcimento As CalculoDeRessarcimentoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCalculoDeRessarcimento = CType(Me.Table,CalculoDeRessarcimentoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataDocumento() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCalculoDeRessarcimento.DataDocumentoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataDocumento' in table 'CalculoDeRessarcimento' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableCalculoDeRessarcimento.DataDocumentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumeroDocumento() As String
            Get
                Try 
                    Return CType(Me(Me.tableCalculoDeRessarcimento.NumeroDocumentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NumeroDocumento' in table 'CalculoDeRessarcimento' is DBNull."& _ 
                            "",e)
                End Try
            End Get
            Set
                Me(Me.tableCalculoDeRessarcimento.NumeroDocumentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodigoProduto() As String
            Get
                Try 
                    Return CType(Me(Me.tableCalculoDeRessarcimento.CodigoProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoProduto' in table 'CalculoDeRessarcimento' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableCalculoDeRessarcimento.CodigoProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorItem() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCalculoDeRessarcimento.ValorItemColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorItem' in table 'CalculoDeRessarcimento' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableCalculoDeRessarcimento.ValorItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorUnitarioICMSST() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCalculoDeRessarcimento.ValorUnitarioICMSSTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorUnitarioICMSST' in table 'CalculoDeRessarcimento' is DBN"& _ 
                            "ull.",e)
                End Try
            End Get
            Set
                Me(Me.tableCalculoDeRessarcimento.ValorUnitarioICMSSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorTotalICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCalculoDeRessarcimento.ValorTotalICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorTotalICMS' in table 'CalculoDeRessarcimento' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableCalculoDeRessarcimento.ValorTotalICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorTOtalICMSST() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCalculoDeRessarcimento.ValorTOtalICMSSTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorTotalICMSST' in table 'CalculoDeRessarcimento' is DBNul"& _ 
                            "l.",e)
                End Try
            End Get
            Set
                Me(Me.tableCalculoDeRessarcimento.ValorTOtalICMSSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Documento() As String
            Get
                Try 
                    Return CType(Me(Me.tableCalculoDeRessarcimento.DocumentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Documento' in table 'CalculoDeRessarcimento' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableCalculoDeRessarcimento.DocumentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nome() As String
            Get
                Try 
                    Return CType(Me(Me.tableCalculoDeRessarcimento.NomeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nome' in table 'CalculoDeRessarcimento' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableCalculoDeRessarcimento.NomeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaixaEntrada() As String
            Get
                Try 
                    Return CType(Me(Me.tableCalculoDeRessarcimento.CaixaEntradaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CaixaEntrada' in table 'CalculoDeRessarcimento' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableCalculoDeRessarcimento.CaixaEntradaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataDocumentoNull() As Boolean
            Return Me.IsNull(Me.tableCalculoDeRessarcimento.DataDocumentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataDocumentoNull()
            Me(Me.tableCalculoDeRessarcimento.DataDocumentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroDocumentoNull() As Boolean
            Return Me.IsNull(Me.tableCalculoDeRessarcimento.NumeroDocumentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroDocumentoNull()
            Me(Me.tableCalculoDeRessarcimento.NumeroDocumentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodigoProdutoNull() As Boolean
            Return Me.IsNull(Me.tableCalculoDeRessarcimento.CodigoProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodigoProdutoNull()
            Me(Me.tableCalculoDeRessarcimento.CodigoProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorItemNull() As Boolean
            Return Me.IsNull(Me.tableCalculoDeRessarcimento.ValorItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorItemNull()
            Me(Me.tableCalculoDeRessarcimento.ValorItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorUnitarioICMSSTNull() As Boolean
            Return Me.IsNull(Me.tableCalculoDeRessarcimento.ValorUnitarioICMSSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorUnitarioICMSSTNull()
            Me(Me.tableCalculoDeRessarcimento.ValorUnitarioICMSSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorTotalICMSNull() As Boolean
            Return Me.IsNull(Me.tableCalculoDeRessarcimento.ValorTotalICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorTotalICMSNull()
            Me(Me.tableCalculoDeRessarcimento.ValorTotalICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorTOtalICMSSTNull() As Boolean
            Return Me.IsNull(Me.tableCalculoDeRessarcimento.ValorTOtalICMSSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorTOtalICMSSTNull()
            Me(Me.tableCalculoDeRessarcimento.ValorTOtalICMSSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDocumentoNull() As Boolean
            Return Me.IsNull(Me.tableCalculoDeRessarcimento.DocumentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDocumentoNull()
            Me(Me.tableCalculoDeRessarcimento.DocumentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomeNull() As Boolean
            Return Me.IsNull(Me.tableCalculoDeRessarcimento.NomeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomeNull()
            Me(Me.tableCalculoDeRessarcimento.NomeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCaixaEntradaNull() As Boolean
            Return Me.IsNull(Me.tableCalculoDeRessarcimento.CaixaEntradaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCaixaEntradaNull()
            Me(Me.tableCalculoDeRessarcimento.CaixaEntradaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class NFEventosRecusaRow
        Inherits Global.System.Data.DataRow
        
        Private tableNFEventosRecusa As NFEventosRecusaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableNFEventosRecusa = CType(Me.Table,NFEventosRecusaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUM_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEventosRecusa.NUM_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_DOC' in table 'NFEventosRecusa' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableNFEventosRecusa.NUM_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DT_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEventosRecusa.DT_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_DOC' in table 'NFEventosRecusa' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableNFEventosRecusa.DT_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CHV_NFE() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEventosRecusa.CHV_NFEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CHV_NFE' in table 'NFEventosRecusa' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableNFEventosRecusa.CHV_NFEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_DOC() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableNFEventosRecusa.VL_DOCColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_DOC' in table 'NFEventosRecusa' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableNFEventosRecusa.VL_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUM_DOC_REF() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEventosRecusa.NUM_DOC_REFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_DOC_REF' in table 'NFEventosRecusa' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableNFEventosRecusa.NUM_DOC_REFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DT_DOC_REF() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEventosRecusa.DT_DOC_REFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_DOC_REF' in table 'NFEventosRecusa' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableNFEventosRecusa.DT_DOC_REFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CHV_NFE_REF() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEventosRecusa.CHV_NFE_REFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CHV_NFE_REF' in table 'NFEventosRecusa' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableNFEventosRecusa.CHV_NFE_REFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_DOC_REF() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEventosRecusa.VL_DOC_REFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_DOC_REF' in table 'NFEventosRecusa' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableNFEventosRecusa.VL_DOC_REFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EVENTO_REF() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEventosRecusa.EVENTO_REFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EVENTO_REF' in table 'NFEventosRecusa' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableNFEventosRecusa.EVENTO_REFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEventosRecusa.CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFOP' in table 'NFEventosRecusa' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableNFEventosRecusa.CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocial_REF() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEventosRecusa.RazaoSocial_REFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocial_REF' in table 'NFEventosRecusa' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableNFEventosRecusa.RazaoSocial_REFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CFOP_REF() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEventosRecusa.CFOP_REFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFOP_REF' in table 'NFEventosRecusa' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableNFEventosRecusa.CFOP_REFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DT_APURACAO() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEventosRecusa.DT_APURACAOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_APURACAO' in table 'NFEventosRecusa' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableNFEventosRecusa.DT_APURACAOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUM_DOCNull() As Boolean
            Return Me.IsNull(Me.tableNFEventosRecusa.NUM_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUM_DOCNull()
            Me(Me.tableNFEventosRecusa.NUM_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDT_DOCNull() As Boolean
            Return Me.IsNull(Me.tableNFEventosRecusa.DT_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDT_DOCNull()
            Me(Me.tableNFEventosRecusa.DT_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCHV_NFENull() As Boolean
            Return Me.IsNull(Me.tableNFEventosRecusa.CHV_NFEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCHV_NFENull()
            Me(Me.tableNFEventosRecusa.CHV_NFEColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class

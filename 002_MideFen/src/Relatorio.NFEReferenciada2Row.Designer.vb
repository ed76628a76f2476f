Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class NFEReferenciada2Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada2.ValorTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorTotal' in table 'NFEReferenciada2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada2.ValorTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumeroRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada2.NumeroRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NumeroRef' in table 'NFEReferenciada2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada2.NumeroRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SerieRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada2.SerieRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SerieRef' in table 'NFEReferenciada2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada2.SerieRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataEmissaoRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada2.DataEmissaoRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataEmissaoRef' in table 'NFEReferenciada2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada2.DataEmissaoRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CFOPRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada2.CFOPRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFOPRef' in table 'NFEReferenciada2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada2.CFOPRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocialRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada2.RazaoSocialRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocialRef' in table 'NFEReferenciada2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada2.RazaoSocialRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorTotalRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada2.ValorTotalRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorTotalRef' in table 'NFEReferenciada2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada2.ValorTotalRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodigoProduto() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada2.CodigoProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoProduto' in table 'NFEReferenciada2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada2.CodigoProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Diferenca() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada2.DiferencaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Diferenca' in table 'NFEReferenciada2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada2.DiferencaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.NumeroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNull()
            Me(Me.tableNFEReferenciada2.NumeroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSerieNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.SerieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSerieNull()
            Me(Me.tableNFEReferenciada2.SerieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.DataEmissaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEmissaoNull()
            Me(Me.tableNFEReferenciada2.DataEmissaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCFOPNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCFOPNull()
            Me(Me.tableNFEReferenciada2.CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocialNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.RazaoSocialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocialNull()
            Me(Me.tableNFEReferenciada2.RazaoSocialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorTotalNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.ValorTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorTotalNull()
            Me(Me.tableNFEReferenciada2.ValorTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroRefNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.NumeroRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroRefNull()
            Me(Me.tableNFEReferenciada2.NumeroRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSerieRefNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.SerieRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSerieRefNull()
            Me(Me.tableNFEReferenciada2.SerieRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoRefNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.DataEmissaoRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEmissaoRefNull()
            Me(Me.tableNFEReferenciada2.DataEmissaoRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCFOPRefNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.CFOPRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCFOPRefNull()
            Me(Me.tableNFEReferenciada2.CFOPRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocialRefNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.RazaoSocialRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocialRefNull()
            Me(Me.tableNFEReferenciada2.RazaoSocialRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorTotalRefNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.ValorTotalRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorTotalRefNull()
            Me(Me.tableNFEReferenciada2.ValorTotalRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodigoProdutoNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.CodigoProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodigoProdutoNull()
            Me(Me.tableNFEReferenciada2.CodigoProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiferencaNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada2.DiferencaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiferencaNull()
            Me(Me.tableNFEReferenciada2.DiferencaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class _REINFRecibo_R2010Row
        Inherits Global.System.Data.DataRow
        
        Private _tableREINFRecibo_R2010 As _REINFRecibo_R2010DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._tableREINFRecibo_R2010 = CType(Me.Table,_REINFRecibo_R2010DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cnpjPrestador() As String
            Get
                Try 
                    Return CType(Me(Me._tableREINFRecibo_R2010.cnpjPrestadorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cnpjPrestador' in table 'REINFRecibo-R2010' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me._tableREINFRecibo_R2010.cnpjPrestadorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vlrTotalBaseRet() As Decimal
            Get
                Try 
                    Return CType(Me(Me._tableREINFRecibo_R2010.vlrTotalBaseRetColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vlrTotalBaseRet' in table 'REINFRecibo-R2010' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me._tableREINFRecibo_R2010.vlrTotalBaseRetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CRTom() As String
            Get
                Try 
                    Return CType(Me(Me._tableREINFRecibo_R2010.CRTomColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CRTom' in table 'REINFRecibo-R2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._tableREINFRecibo_R2010.CRTomColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VlrCRTom() As Decimal
            Get
                Try 
                    Return CType(Me(Me._tableREINFRecibo_R2010.VlrCRTomColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VlrCRTom' in table 'REINFRecibo-R2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._tableREINFRecibo_R2010.VlrCRTomColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VlrCRTomSusp() As Decimal
            Get
                Try 
                    Return CType(Me(Me._tableREINFRecibo_R2010.VlrCRTomSuspColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VlrCRTomSusp' in table 'REINFRecibo-R2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._tableREINFRecibo_R2010.VlrCRTomSuspColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property razaoSocial() As String
            Get
                Try 
                    Return CType(Me(Me._tableREINFRecibo_R2010.razaoSocialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'razaoSocial' in table 'REINFRecibo-R2010' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._tableREINFRecibo_R2010.razaoSocialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscnpjPrestadorNull() As Boolean
            Return Me.IsNull(Me._tableREINFRecibo_R2010.cnpjPrestadorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcnpjPrestadorNull()
            Me(Me._tableREINFRecibo_R2010.cnpjPrestadorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvlrTotalBaseRetNull() As Boolean
            Return Me.IsNull(Me._tableREINFRecibo_R2010.vlrTotalBaseRetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvlrTotalBaseRetNull()
            Me(Me._tableREINFRecibo_R2010.vlrTotalBaseRetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCRTomNull() As Boolean
            Return Me.IsNull(Me._tableREINFRecibo_R2010.CRTomColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCRTomNull()
            Me(Me._tableREINFRecibo_R2010.CRTomColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVlrCRTomNull() As Boolean
            Return Me.IsNull(Me._tableREINFRecibo_R2010.VlrCRTomColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVlrCRTomNull()
            Me(Me._tableREINFRecibo_R2010.VlrCRTomColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVlrCRTomSuspNull() As Boolean
            Return Me.IsNull(Me._tableREINFRecibo_R2010.VlrCRTomSuspColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVlrCRTomSuspNull()
            Me(Me._tableREINFRecibo_R2010.VlrCRTomSuspColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrazaoSocialNull() As Boolean
            Return Me.IsNull(Me._tableREINFRecibo_R2010.razaoSocialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrazaoSocialNull()
            Me(Me._tableREINFRecibo_R2010.razaoSocialColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class NotasVendaRJRow
        Inherits Global.System.Data.DataRow
        
        Private tableNotasVendaRJ As NotasVendaRJDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableNotasVendaRJ = CType(Me.Table,NotasVendaRJDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Numero() As String
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.NumeroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Numero' in table 'NotasVendaRJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.NumeroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Serie() As String
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.SerieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Serie' in table 'NotasVendaRJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.SerieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataEmissao() As String
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.DataEmissaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataEmissao' in table 'NotasVendaRJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.DataEmissaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJ() As String
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.CNPJColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJ' in table 'NotasVendaRJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.CNPJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocial() As String
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.RazaoSocialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocial' in table 'NotasVendaRJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.RazaoSocialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Produto() As String
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.ProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Produto' in table 'NotasVendaRJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.ProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descricao() As String
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.DescricaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descricao' in table 'NotasVendaRJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.DescricaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFOP' in table 'NotasVendaRJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorItem() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.ValorItemColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorItem' in table 'NotasVendaRJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.ValorItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorContabil() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.ValorContabilColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorContabil' in table 'NotasVendaRJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.ValorContabilColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorFrete() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.ValorFreteColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorFrete' in table 'NotasVendaRJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.ValorFreteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorItem_Frete() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.ValorItem_FreteColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorItem_Frete' in table 'NotasVendaRJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.ValorItem_FreteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorContabil_Frete() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.ValorContabil_FreteColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorContabil_Frete' in table 'NotasVendaRJ' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.ValorContabil_FreteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalFrete() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableNotasVendaRJ.TotalFreteColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalFrete' in table 'NotasVendaRJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNotasVendaRJ.TotalFreteColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class NFEventosRecusaRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_DOCNull() As Boolean
            Return Me.IsNull(Me.tableNFEventosRecusa.VL_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_DOCNull()
            Me(Me.tableNFEventosRecusa.VL_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUM_DOC_REFNull() As Boolean
            Return Me.IsNull(Me.tableNFEventosRecusa.NUM_DOC_REFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUM_DOC_REFNull()
            Me(Me.tableNFEventosRecusa.NUM_DOC_REFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDT_DOC_REFNull() As Boolean
            Return Me.IsNull(Me.tableNFEventosRecusa.DT_DOC_REFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDT_DOC_REFNull()
            Me(Me.tableNFEventosRecusa.DT_DOC_REFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCHV_NFE_REFNull() As Boolean
            Return Me.IsNull(Me.tableNFEventosRecusa.CHV_NFE_REFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCHV_NFE_REFNull()
            Me(Me.tableNFEventosRecusa.CHV_NFE_REFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_DOC_REFNull() As Boolean
            Return Me.IsNull(Me.tableNFEventosRecusa.VL_DOC_REFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_DOC_REFNull()
            Me(Me.tableNFEventosRecusa.VL_DOC_REFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEVENTO_REFNull() As Boolean
            Return Me.IsNull(Me.tableNFEventosRecusa.EVENTO_REFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEVENTO_REFNull()
            Me(Me.tableNFEventosRecusa.EVENTO_REFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCFOPNull() As Boolean
            Return Me.IsNull(Me.tableNFEventosRecusa.CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCFOPNull()
            Me(Me.tableNFEventosRecusa.CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocial_REFNull() As Boolean
            Return Me.IsNull(Me.tableNFEventosRecusa.RazaoSocial_REFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocial_REFNull()
            Me(Me.tableNFEventosRecusa.RazaoSocial_REFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCFOP_REFNull() As Boolean
            Return Me.IsNull(Me.tableNFEventosRecusa.CFOP_REFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCFOP_REFNull()
            Me(Me.tableNFEventosRecusa.CFOP_REFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDT_APURACAONull() As Boolean
            Return Me.IsNull(Me.tableNFEventosRecusa.DT_APURACAOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDT_APURACAONull()
            Me(Me.tableNFEventosRecusa.DT_APURACAOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ProdutorRuralConsolidadoRow
        Inherits Global.System.Data.DataRow
        
        Private tableProdutorRuralConsolidado As ProdutorRuralConsolidadoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableProdutorRuralConsolidado = CType(Me.Table,ProdutorRuralConsolidadoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaixaEntrada() As String
            Get
                Try 
                    Return CType(Me(Me.tableProdutorRuralConsolidado.CaixaEntradaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CaixaEntrada' in table 'ProdutorRuralConsolidado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProdutorRuralConsolidado.CaixaEntradaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableProdutorRuralConsolidado.COD_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_ITEM' in table 'ProdutorRuralConsolidado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProdutorRuralConsolidado.COD_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MUN() As String
            Get
                Try 
                    Return CType(Me(Me.tableProdutorRuralConsolidado.MUNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MUN' in table 'ProdutorRuralConsolidado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProdutorRuralConsolidado.MUNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocial() As String
            Get
                Try 
                    Return CType(Me(Me.tableProdutorRuralConsolidado.RazaoSocialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocial' in table 'ProdutorRuralConsolidado' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableProdutorRuralConsolidado.RazaoSocialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ENTRADA() As String
            Get
                Try 
                    Return CType(Me(Me.tableProdutorRuralConsolidado.VL_ENTRADAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ENTRADA' in table 'ProdutorRuralConsolidado' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableProdutorRuralConsolidado.VL_ENTRADAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_DEVOLUCAO() As String
            Get
                Try 
                    Return CType(Me(Me.tableProdutorRuralConsolidado.VL_DEVOLUCAOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_DEVOLUCAO' in table 'ProdutorRuralConsolidado' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableProdutorRuralConsolidado.VL_DEVOLUCAOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_SLD_ANTERIOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableProdutorRuralConsolidado.VL_SLD_ANTERIORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_SLD_ANTERIOR' in table 'ProdutorRuralConsolidado' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProdutorRuralConsolidado.VL_SLD_ANTERIORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_SLD_PERIODO() As String
            Get
                Try 
                    Return CType(Me(Me.tableProdutorRuralConsolidado.VL_SLD_PERIODOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_SLD_PERIODO' in table 'ProdutorRuralConsolidado' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProdutorRuralConsolidado.VL_SLD_PERIODOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableProdutorRuralConsolidado.VALORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VALOR' in table 'ProdutorRuralConsolidado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProdutorRuralConsolidado.VALORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQUOTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableProdutorRuralConsolidado.ALIQUOTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQUOTA' in table 'ProdutorRuralConsolidado' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableProdutorRuralConsolidado.ALIQUOTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALORCALCULADO() As String
            Get
                Try 
                    Return CType(Me(Me.tableProdutorRuralConsolidado.VALORCALCULADOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VALORCALCULADO' in table 'ProdutorRuralConsolidado' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProdutorRuralConsolidado.VALORCALCULADOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nome() As String
            Get
                Try 
                    Return CType(Me(Me.tableProdutorRuralConsolidado.NomeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nome' in table 'ProdutorRuralConsolidado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProdutorRuralConsolidado.NomeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCaixaEntradaNull() As Boolean
            Return Me.IsNull(Me.tableProdutorRuralConsolidado.CaixaEntradaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCaixaEntradaNull()
            Me(Me.tableProdutorRuralConsolidado.CaixaEntradaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableProdutorRuralConsolidado.COD_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ITEMNull()
            Me(Me.tableProdutorRuralConsolidado.COD_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMUNNull() As Boolean
            Return Me.IsNull(Me.tableProdutorRuralConsolidado.MUNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMUNNull()
            Me(Me.tableProdutorRuralConsolidado.MUNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocialNull() As Boolean
            Return Me.IsNull(Me.tableProdutorRuralConsolidado.RazaoSocialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocialNull()
            Me(Me.tableProdutorRuralConsolidado.RazaoSocialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ENTRADANull() As Boolean
            Return Me.IsNull(Me.tableProdutorRuralConsolidado.VL_ENTRADAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ENTRADANull()
            Me(Me.tableProdutorRuralConsolidado.VL_ENTRADAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_DEVOLUCAONull() As Boolean
            Return Me.IsNull(Me.tableProdutorRuralConsolidado.VL_DEVOLUCAOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_DEVOLUCAONull()
            Me(Me.tableProdutorRuralConsolidado.VL_DEVOLUCAOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_SLD_ANTERIORNull() As Boolean
            Return Me.IsNull(Me.tableProdutorRuralConsolidado.VL_SLD_ANTERIORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_SLD_ANTERIORNull()
            Me(Me.tableProdutorRuralConsolidado.VL_SLD_ANTERIORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_SLD_PERIODONull() As Boolean
            Return Me.IsNull(Me.tableProdutorRuralConsolidado.VL_SLD_PERIODOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_SLD_PERIODONull()
            Me(Me.tableProdutorRuralConsolidado.VL_SLD_PERIODOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVALORNull() As Boolean
            Return Me.IsNull(Me.tableProdutorRuralConsolidado.VALORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVALORNull()
            Me(Me.tableProdutorRuralConsolidado.VALORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALIQUOTANull() As Boolean
            Return Me.IsNull(Me.tableProdutorRuralConsolidado.ALIQUOTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALIQUOTANull()
            Me(Me.tableProdutorRuralConsolidado.ALIQUOTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVALORCALCULADONull() As Boolean
            Return Me.IsNull(Me.tableProdutorRuralConsolidado.VALORCALCULADOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVALORCALCULADONull()
            Me(Me.tableProdutorRuralConsolidado.VALORCALCULADOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomeNull() As Boolean
            Return Me.IsNull(Me.tableProdutorRuralConsolidado.NomeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomeNull()
            Me(Me.tableProdutorRuralConsolidado.NomeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class NFEReferenciada3Row
        Inherits Global.System.Data.DataRow
        
        Private tableNFEReferenciada3 As NFEReferenciada3DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableNFEReferenciada3 = CType(Me.Table,NFEReferenciada3DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Numero() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.NumeroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Numero' in table 'NFEReferenciada3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.NumeroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Serie() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.SerieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Serie' in table 'NFEReferenciada3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.SerieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataEmissao() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.DataEmissaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataEmissao' in table 'NFEReferenciada3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.DataEmissaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFOP' in table 'NFEReferenciada3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocial() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.RazaoSocialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocial' in table 'NFEReferenciada3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.RazaoSocialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumeroRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.NumeroRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NumeroRef' in table 'NFEReferenciada3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.NumeroRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SerieRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.SerieRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SerieRef' in table 'NFEReferenciada3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.SerieRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataEmissaoRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.DataEmissaoRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataEmissaoRef' in table 'NFEReferenciada3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.DataEmissaoRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CFOPRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.CFOPRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFOPRef' in table 'NFEReferenciada3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.CFOPRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocialRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.RazaoSocialRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocialRef' in table 'NFEReferenciada3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.RazaoSocialRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChaveAcessoNFE() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.ChaveAcessoNFEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChaveAcessoNFE' in table 'NFEReferenciada3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.ChaveAcessoNFEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChaveAcessoNFERef() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.ChaveAcessoNFERefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChaveAcessoNFERef' in table 'NFEReferenciada3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.ChaveAcessoNFERefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJCPFEmitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.CNPJCPFEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJCPFEmitente' in table 'NFEReferenciada3' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.CNPJCPFEmitenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJCPFEmitenteRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableNFEReferenciada3.CNPJCPFEmitenteRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJCPFEmitenteRef' in table 'NFEReferenciada3' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableNFEReferenciada3.CNPJCPFEmitenteRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada3.NumeroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNull()
            Me(Me.tableNFEReferenciada3.NumeroColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class

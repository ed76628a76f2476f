Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_LMCRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO16Null()
            Me(Me.tableGDFE_LMC.AFERICAO16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS01Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS01Null()
            Me(Me.tableGDFE_LMC.VENDAS01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS02Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS02Null()
            Me(Me.tableGDFE_LMC.VENDAS02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS03Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS03Null()
            Me(Me.tableGDFE_LMC.VENDAS03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS04Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS04Null()
            Me(Me.tableGDFE_LMC.VENDAS04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS05Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS05Null()
            Me(Me.tableGDFE_LMC.VENDAS05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS06Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS06Null()
            Me(Me.tableGDFE_LMC.VENDAS06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS07Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS07Null()
            Me(Me.tableGDFE_LMC.VENDAS07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS08Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS08Null()
            Me(Me.tableGDFE_LMC.VENDAS08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS09Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS09Null()
            Me(Me.tableGDFE_LMC.VENDAS09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS10Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS10Null()
            Me(Me.tableGDFE_LMC.VENDAS10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS11Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS11Null()
            Me(Me.tableGDFE_LMC.VENDAS11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS12Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS12Null()
            Me(Me.tableGDFE_LMC.VENDAS12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS13Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS13Null()
            Me(Me.tableGDFE_LMC.VENDAS13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS14Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS14Null()
            Me(Me.tableGDFE_LMC.VENDAS14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS15Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS15Null()
            Me(Me.tableGDFE_LMC.VENDAS15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDAS16Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDAS16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDAS16Null()
            Me(Me.tableGDFE_LMC.VENDAS16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVALUNINull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VALUNIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVALUNINull()
            Me(Me.tableGDFE_LMC.VALUNIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNF7Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NF7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNF7Null()
            Me(Me.tableGDFE_LMC.NF7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANF7Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.DATANF7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANF7Null()
            Me(Me.tableGDFE_LMC.DATANF7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUEDESCARGA7Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUEDESCARGA7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUEDESCARGA7Null()
            Me(Me.tableGDFE_LMC.TANQUEDESCARGA7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVOLUME7Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VOLUME7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVOLUME7Null()
            Me(Me.tableGDFE_LMC.VOLUME7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNF8Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NF8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNF8Null()
            Me(Me.tableGDFE_LMC.NF8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANF8Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.DATANF8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANF8Null()
            Me(Me.tableGDFE_LMC.DATANF8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUEDESCARGA8Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUEDESCARGA8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUEDESCARGA8Null()
            Me(Me.tableGDFE_LMC.TANQUEDESCARGA8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVOLUME8Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VOLUME8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVOLUME8Null()
            Me(Me.tableGDFE_LMC.VOLUME8Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_ItensVendidosRow
        Inherits Global.System.Data.DataRow
        
        Private tableGDFE_ItensVendidos As GDFE_ItensVendidosDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGDFE_ItensVendidos = CType(Me.Table,GDFE_ItensVendidosDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NroFabricacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_ItensVendidos.NroFabricacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NroFabricacao' in table 'GDFE_ItensVendidos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_ItensVendidos.NroFabricacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMovimento() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_ItensVendidos.DataMovimentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataMovimento' in table 'GDFE_ItensVendidos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_ItensVendidos.DataMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeqRecepcao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_ItensVendidos.SeqRecepcaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeqRecepcao' in table 'GDFE_ItensVendidos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_ItensVendidos.SeqRecepcaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Totalizador() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_ItensVendidos.TotalizadorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Totalizador' in table 'GDFE_ItensVendidos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_ItensVendidos.TotalizadorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COO() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_ItensVendidos.COOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COO' in table 'GDFE_ItensVendidos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_ItensVendidos.COOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Produto() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_ItensVendidos.ProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Produto' in table 'GDFE_ItensVendidos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_ItensVendidos.ProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descricao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_ItensVendidos.DescricaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descricao' in table 'GDFE_ItensVendidos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_ItensVendidos.DescricaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SequencialItem() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_ItensVendidos.SequencialItemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SequencialItem' in table 'GDFE_ItensVendidos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_ItensVendidos.SequencialItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Qtde() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_ItensVendidos.QtdeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Qtde' in table 'GDFE_ItensVendidos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_ItensVendidos.QtdeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Qtde_Canc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_ItensVendidos.Qtde_CancColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Qtde_Canc' in table 'GDFE_ItensVendidos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_ItensVendidos.Qtde_CancColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Unidade() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_ItensVendidos.UnidadeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Unidade' in table 'GDFE_ItensVendidos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_ItensVendidos.UnidadeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorItem() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_ItensVendidos.ValorItemColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorItem' in table 'GDFE_ItensVendidos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_ItensVendidos.ValorItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IndicadorCancel() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_ItensVendidos.IndicadorCancelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IndicadorCancel' in table 'GDFE_ItensVendidos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_ItensVendidos.IndicadorCancelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNroFabricacaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_ItensVendidos.NroFabricacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNroFabricacaoNull()
            Me(Me.tableGDFE_ItensVendidos.NroFabricacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataMovimentoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_ItensVendidos.DataMovimentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataMovimentoNull()
            Me(Me.tableGDFE_ItensVendidos.DataMovimentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeqRecepcaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_ItensVendidos.SeqRecepcaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeqRecepcaoNull()
            Me(Me.tableGDFE_ItensVendidos.SeqRecepcaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalizadorNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_ItensVendidos.TotalizadorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalizadorNull()
            Me(Me.tableGDFE_ItensVendidos.TotalizadorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_ItensVendidos.COOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOONull()
            Me(Me.tableGDFE_ItensVendidos.COOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProdutoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_ItensVendidos.ProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProdutoNull()
            Me(Me.tableGDFE_ItensVendidos.ProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_ItensVendidos.DescricaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoNull()
            Me(Me.tableGDFE_ItensVendidos.DescricaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSequencialItemNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_ItensVendidos.SequencialItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSequencialItemNull()
            Me(Me.tableGDFE_ItensVendidos.SequencialItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtdeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_ItensVendidos.QtdeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtdeNull()
            Me(Me.tableGDFE_ItensVendidos.QtdeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtde_CancNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_ItensVendidos.Qtde_CancColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtde_CancNull()
            Me(Me.tableGDFE_ItensVendidos.Qtde_CancColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUnidadeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_ItensVendidos.UnidadeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUnidadeNull()
            Me(Me.tableGDFE_ItensVendidos.UnidadeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorItemNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_ItensVendidos.ValorItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorItemNull()
            Me(Me.tableGDFE_ItensVendidos.ValorItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIndicadorCancelNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_ItensVendidos.IndicadorCancelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIndicadorCancelNull()
            Me(Me.tableGDFE_ItensVendidos.IndicadorCancelColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class GDFE_OperacoesNaoFiscaisRow
        Inherits Global.System.Data.DataRow
        
        Private tableGDFE_OperacoesNaoFiscais As GDFE_OperacoesNaoFiscaisDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGDFE_OperacoesNaoFiscais = CType(Me.Table,GDFE_OperacoesNaoFiscaisDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NroFabricacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscais.NroFabricacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NroFabricacao' in table 'GDFE_OperacoesNaoFiscais' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscais.NroFabricacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PDV() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscais.PDVColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PDV' in table 'GDFE_OperacoesNaoFiscais' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscais.PDVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vl_RecargaCelular() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_RecargaCelularColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vl_RecargaCelular' in table 'GDFE_OperacoesNaoFiscais' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_RecargaCelularColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

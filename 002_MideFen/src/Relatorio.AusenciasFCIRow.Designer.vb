Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ApuracaoIRPJCSLLRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBaseCalculoNull()
            Me(Me.tableApuracaoIRPJCSLL.BaseCalculoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImpostoRendaNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.ImpostoRendaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImpostoRendaNull()
            Me(Me.tableApuracaoIRPJCSLL.ImpostoRendaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdicoesCalculosNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.AdicoesCalculosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdicoesCalculosNull()
            Me(Me.tableApuracaoIRPJCSLL.AdicoesCalculosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdicionalNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.AdicionalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdicionalNull()
            Me(Me.tableApuracaoIRPJCSLL.AdicionalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIRAdicionalNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.IRAdicionalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIRAdicionalNull()
            Me(Me.tableApuracaoIRPJCSLL.IRAdicionalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRendimentoNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.RendimentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRendimentoNull()
            Me(Me.tableApuracaoIRPJCSLL.RendimentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIRRFNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.IRRFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIRRFNull()
            Me(Me.tableApuracaoIRPJCSLL.IRRFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIRDevidoNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.IRDevidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIRDevidoNull()
            Me(Me.tableApuracaoIRPJCSLL.IRDevidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSaldoCredorPeriodoAnteriorNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoAnteriorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSaldoCredorPeriodoAnteriorNull()
            Me(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoAnteriorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorIRCompensadoNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.ValorIRCompensadoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorIRCompensadoNull()
            Me(Me.tableApuracaoIRPJCSLL.ValorIRCompensadoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIRaPagarNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.IRaPagarColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIRaPagarNull()
            Me(Me.tableApuracaoIRPJCSLL.IRaPagarColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSaldoCredorPeriodoSeguinteNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoSeguinteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSaldoCredorPeriodoSeguinteNull()
            Me(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoSeguinteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPresuncao12Null() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.Presuncao12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPresuncao12Null()
            Me(Me.tableApuracaoIRPJCSLL.Presuncao12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPresuncao320Null() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.Presuncao320Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPresuncao320Null()
            Me(Me.tableApuracaoIRPJCSLL.Presuncao320Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBaseCalculoCSocialNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.BaseCalculoCSocialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBaseCalculoCSocialNull()
            Me(Me.tableApuracaoIRPJCSLL.BaseCalculoCSocialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGanhosDevidoCapitaisNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.GanhosDevidoCapitaisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGanhosDevidoCapitaisNull()
            Me(Me.tableApuracaoIRPJCSLL.GanhosDevidoCapitaisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsContribuicaoSocialDevidaNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.ContribuicaoSocialDevidaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetContribuicaoSocialDevidaNull()
            Me(Me.tableApuracaoIRPJCSLL.ContribuicaoSocialDevidaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSaldoCredorPeriodoAntNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoAntColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSaldoCredorPeriodoAntNull()
            Me(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoAntColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorCSocialRetidoNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.ValorCSocialRetidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorCSocialRetidoNull()
            Me(Me.tableApuracaoIRPJCSLL.ValorCSocialRetidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsContribuicaoSocialPagarNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.ContribuicaoSocialPagarColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetContribuicaoSocialPagarNull()
            Me(Me.tableApuracaoIRPJCSLL.ContribuicaoSocialPagarColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSaldoCredorPeriodoSeguinte2Null() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoSeguinte2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSaldoCredorPeriodoSeguinte2Null()
            Me(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoSeguinte2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFatAcumuladoAtePeriodoNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.FatAcumuladoAtePeriodoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFatAcumuladoAtePeriodoNull()
            Me(Me.tableApuracaoIRPJCSLL.FatAcumuladoAtePeriodoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class Ausencias_FCIRow
        Inherits Global.System.Data.DataRow
        
        Private tableAusencias_FCI As Ausencias_FCIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAusencias_FCI = CType(Me.Table,Ausencias_FCIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaixaEntrada() As String
            Get
                Try 
                    Return CType(Me(Me.tableAusencias_FCI.CaixaEntradaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CaixaEntrada' in table 'Ausencias_FCI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAusencias_FCI.CaixaEntradaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJCPFEmitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableAusencias_FCI.CNPJCPFEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJCPFEmitente' in table 'Ausencias_FCI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAusencias_FCI.CNPJCPFEmitenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocial() As String
            Get
                Try 
                    Return CType(Me(Me.tableAusencias_FCI.RazaoSocialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocial' in table 'Ausencias_FCI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAusencias_FCI.RazaoSocialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Atividade() As String
            Get
                Try 
                    Return CType(Me(Me.tableAusencias_FCI.AtividadeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Atividade' in table 'Ausencias_FCI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAusencias_FCI.AtividadeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataEmissao() As String
            Get
                Try 
                    Return CType(Me(Me.tableAusencias_FCI.DataEmissaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataEmissao' in table 'Ausencias_FCI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAusencias_FCI.DataEmissaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Numero() As String
            Get
                Try 
                    Return CType(Me(Me.tableAusencias_FCI.NumeroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Numero' in table 'Ausencias_FCI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAusencias_FCI.NumeroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Serie() As String
            Get
                Try 
                    Return CType(Me(Me.tableAusencias_FCI.SerieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Serie' in table 'Ausencias_FCI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAusencias_FCI.SerieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Produto() As String
            Get
                Try 
                    Return CType(Me(Me.tableAusencias_FCI.ProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Produto' in table 'Ausencias_FCI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAusencias_FCI.ProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descricao() As String
            Get
                Try 
                    Return CType(Me(Me.tableAusencias_FCI.DescricaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descricao' in table 'Ausencias_FCI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAusencias_FCI.DescricaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OrigemMercadoria() As String
            Get
                Try 
                    Return CType(Me(Me.tableAusencias_FCI.OrigemMercadoriaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OrigemMercadoria' in table 'Ausencias_FCI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAusencias_FCI.OrigemMercadoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FCI() As String
            Get
                Try 
                    Return CType(Me(Me.tableAusencias_FCI.FCIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FCI' in table 'Ausencias_FCI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAusencias_FCI.FCIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCaixaEntradaNull() As Boolean
            Return Me.IsNull(Me.tableAusencias_FCI.CaixaEntradaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCaixaEntradaNull()
            Me(Me.tableAusencias_FCI.CaixaEntradaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNPJCPFEmitenteNull() As Boolean
            Return Me.IsNull(Me.tableAusencias_FCI.CNPJCPFEmitenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNPJCPFEmitenteNull()
            Me(Me.tableAusencias_FCI.CNPJCPFEmitenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocialNull() As Boolean
            Return Me.IsNull(Me.tableAusencias_FCI.RazaoSocialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocialNull()
            Me(Me.tableAusencias_FCI.RazaoSocialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAtividadeNull() As Boolean
            Return Me.IsNull(Me.tableAusencias_FCI.AtividadeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAtividadeNull()
            Me(Me.tableAusencias_FCI.AtividadeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoNull() As Boolean
            Return Me.IsNull(Me.tableAusencias_FCI.DataEmissaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEmissaoNull()
            Me(Me.tableAusencias_FCI.DataEmissaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNull() As Boolean
            Return Me.IsNull(Me.tableAusencias_FCI.NumeroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNull()
            Me(Me.tableAusencias_FCI.NumeroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSerieNull() As Boolean
            Return Me.IsNull(Me.tableAusencias_FCI.SerieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSerieNull()
            Me(Me.tableAusencias_FCI.SerieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProdutoNull() As Boolean
            Return Me.IsNull(Me.tableAusencias_FCI.ProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProdutoNull()
            Me(Me.tableAusencias_FCI.ProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoNull() As Boolean
            Return Me.IsNull(Me.tableAusencias_FCI.DescricaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoNull()
            Me(Me.tableAusencias_FCI.DescricaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOrigemMercadoriaNull() As Boolean
            Return Me.IsNull(Me.tableAusencias_FCI.OrigemMercadoriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOrigemMercadoriaNull()
            Me(Me.tableAusencias_FCI.OrigemMercadoriaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFCINull() As Boolean
            Return Me.IsNull(Me.tableAusencias_FCI.FCIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFCINull()
            Me(Me.tableAusencias_FCI.FCIColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class FPC_RJRow
        Inherits Global.System.Data.DataRow
        
        Private tableFPC_RJ As FPC_RJDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFPC_RJ = CType(Me.Table,FPC_RJDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DT_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableFPC_RJ.DT_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_DOC' in table 'FPC_RJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFPC_RJ.DT_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TipoEs() As String
            Get
                Try 
                    Return CType(Me(Me.tableFPC_RJ.TipoEsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TipoEs' in table 'FPC_RJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFPC_RJ.TipoEsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Especie() As String
            Get
                Try 
                    Return CType(Me(Me.tableFPC_RJ.EspecieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Especie' in table 'FPC_RJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFPC_RJ.EspecieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUM_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableFPC_RJ.NUM_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_DOC' in table 'FPC_RJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFPC_RJ.NUM_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SER() As String
            Get
                Try 
                    Return CType(Me(Me.tableFPC_RJ.SERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SER' in table 'FPC_RJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFPC_RJ.SERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ITEM() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFPC_RJ.VL_ITEMColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ITEM' in table 'FPC_RJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFPC_RJ.VL_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQ_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFPC_RJ.ALIQ_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQ_ICMS' in table 'FPC_RJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFPC_RJ.ALIQ_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQ_ICMS_FCP() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFPC_RJ.ALIQ_ICMS_FCPColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQ_ICMS_FCP' in table 'FPC_RJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFPC_RJ.ALIQ_ICMS_FCPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_BC_ICMS_FCP() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFPC_RJ.VL_BC_ICMS_FCPColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_BC_ICMS_FCP' in table 'FPC_RJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFPC_RJ.VL_BC_ICMS_FCPColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class NFEReferenciadaRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNPJCPFEmitenteREFNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada.CNPJCPFEmitenteREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNPJCPFEmitenteREFNull()
            Me(Me.tableNFEReferenciada.CNPJCPFEmitenteREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoREFNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada.DataEmissaoREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEmissaoREFNull()
            Me(Me.tableNFEReferenciada.DataEmissaoREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroREFNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada.NumeroREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroREFNull()
            Me(Me.tableNFEReferenciada.NumeroREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSerieREFNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada.SerieREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSerieREFNull()
            Me(Me.tableNFEReferenciada.SerieREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCFOPNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada.CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCFOPNull()
            Me(Me.tableNFEReferenciada.CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChaveAcessoNFENull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada.ChaveAcessoNFEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChaveAcessoNFENull()
            Me(Me.tableNFEReferenciada.ChaveAcessoNFEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNPJCPFEmitenteNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada.CNPJCPFEmitenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNPJCPFEmitenteNull()
            Me(Me.tableNFEReferenciada.CNPJCPFEmitenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada.DataEmissaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEmissaoNull()
            Me(Me.tableNFEReferenciada.DataEmissaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada.NumeroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNull()
            Me(Me.tableNFEReferenciada.NumeroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSerieNull() As Boolean
            Return Me.IsNull(Me.tableNFEReferenciada.SerieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSerieNull()
            Me(Me.tableNFEReferenciada.SerieColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ApuracaoIRPJCSLLRow
        Inherits Global.System.Data.DataRow
        
        Private tableApuracaoIRPJCSLL As ApuracaoIRPJCSLLDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableApuracaoIRPJCSLL = CType(Me.Table,ApuracaoIRPJCSLLDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Presuncao16() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.Presuncao16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Presuncao16' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.Presuncao16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Presuncao8() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.Presuncao8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Presuncao8' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.Presuncao8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Presuncao160() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.Presuncao160Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Presuncao160' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.Presuncao160Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Presuncao32() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.Presuncao32Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Presuncao32' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.Presuncao32Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LucroPresumido() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.LucroPresumidoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LucroPresumido' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.LucroPresumidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OutrasReceitasGanhosCapital() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.OutrasReceitasGanhosCapitalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutrasReceitasGanhosCapital' in table 'ApuracaoIRPJCSLL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.OutrasReceitasGanhosCapitalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IRSobreGanhoCapital() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.IRSobreGanhoCapitalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IRSobreGanhoCapital' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.IRSobreGanhoCapitalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BaseCalculo() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.BaseCalculoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BaseCalculo' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.BaseCalculoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImpostoRenda() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.ImpostoRendaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImpostoRenda' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.ImpostoRendaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AdicoesCalculos() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.AdicoesCalculosColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AdicoesCalculos' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.AdicoesCalculosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Adicional() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.AdicionalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adicional' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.AdicionalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IRAdicional() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.IRAdicionalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IRAdicional' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.IRAdicionalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rendimento() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.RendimentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Rendimento' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.RendimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IRRF() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.IRRFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IRRF' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.IRRFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IRDevido() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.IRDevidoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IRDevido' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.IRDevidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SaldoCredorPeriodoAnterior() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoAnteriorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SaldoCredorPeriodoAnterior' in table 'ApuracaoIRPJCSLL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoAnteriorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorIRCompensado() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.ValorIRCompensadoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorIRCompensado' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.ValorIRCompensadoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IRaPagar() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.IRaPagarColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IRaPagar' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.IRaPagarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SaldoCredorPeriodoSeguinte() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoSeguinteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SaldoCredorPeriodoSeguinte' in table 'ApuracaoIRPJCSLL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoSeguinteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Presuncao12() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.Presuncao12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Presuncao12' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.Presuncao12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Presuncao320() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.Presuncao320Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Presuncao320' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.Presuncao320Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BaseCalculoCSocial() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.BaseCalculoCSocialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BaseCalculoCSocial' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.BaseCalculoCSocialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GanhosDevidoCapitais() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.GanhosDevidoCapitaisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GanhosDevidoCapitais' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.GanhosDevidoCapitaisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ContribuicaoSocialDevida() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.ContribuicaoSocialDevidaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ContribuicaoSocialDevida' in table 'ApuracaoIRPJCSLL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.ContribuicaoSocialDevidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SaldoCredorPeriodoAnt() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoAntColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SaldoCredorPeriodoAnt' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoAntColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorCSocialRetido() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.ValorCSocialRetidoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorCSocialRetido' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.ValorCSocialRetidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ContribuicaoSocialPagar() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.ContribuicaoSocialPagarColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ContribuicaoSocialPagar' in table 'ApuracaoIRPJCSLL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.ContribuicaoSocialPagarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SaldoCredorPeriodoSeguinte2() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoSeguinte2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SaldoCredorPeriodoSeguinte2' in table 'ApuracaoIRPJCSLL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.SaldoCredorPeriodoSeguinte2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatAcumuladoAtePeriodo() As String
            Get
                Try 
                    Return CType(Me(Me.tableApuracaoIRPJCSLL.FatAcumuladoAtePeriodoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FatAcumuladoAtePeriodo' in table 'ApuracaoIRPJCSLL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApuracaoIRPJCSLL.FatAcumuladoAtePeriodoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPresuncao16Null() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.Presuncao16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPresuncao16Null()
            Me(Me.tableApuracaoIRPJCSLL.Presuncao16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPresuncao8Null() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.Presuncao8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPresuncao8Null()
            Me(Me.tableApuracaoIRPJCSLL.Presuncao8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPresuncao160Null() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.Presuncao160Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPresuncao160Null()
            Me(Me.tableApuracaoIRPJCSLL.Presuncao160Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPresuncao32Null() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.Presuncao32Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPresuncao32Null()
            Me(Me.tableApuracaoIRPJCSLL.Presuncao32Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLucroPresumidoNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.LucroPresumidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLucroPresumidoNull()
            Me(Me.tableApuracaoIRPJCSLL.LucroPresumidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOutrasReceitasGanhosCapitalNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.OutrasReceitasGanhosCapitalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOutrasReceitasGanhosCapitalNull()
            Me(Me.tableApuracaoIRPJCSLL.OutrasReceitasGanhosCapitalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIRSobreGanhoCapitalNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.IRSobreGanhoCapitalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIRSobreGanhoCapitalNull()
            Me(Me.tableApuracaoIRPJCSLL.IRSobreGanhoCapitalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBaseCalculoNull() As Boolean
            Return Me.IsNull(Me.tableApuracaoIRPJCSLL.BaseCalculoColumn)
        End Function
        
    End Class
    
End Class

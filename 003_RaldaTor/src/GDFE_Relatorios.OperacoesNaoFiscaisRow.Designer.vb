Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_OperacoesNaoFiscaisRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vl_RecargaCelularCanc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_RecargaCelularCancColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vl_RecargaCelularCanc' in table 'GDFE_OperacoesNaoFiscais' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_RecargaCelularCancColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vl_CupomFiscal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_CupomFiscalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vl_CupomFiscal' in table 'GDFE_OperacoesNaoFiscais' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_CupomFiscalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vl_CupomFiscalCanc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_CupomFiscalCancColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vl_CupomFiscalCanc' in table 'GDFE_OperacoesNaoFiscais' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_CupomFiscalCancColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vl_Total() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_TotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vl_Total' in table 'GDFE_OperacoesNaoFiscais' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMovimento() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscais.DataMovimentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataMovimento' in table 'GDFE_OperacoesNaoFiscais' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscais.DataMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNroFabricacaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscais.NroFabricacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNroFabricacaoNull()
            Me(Me.tableGDFE_OperacoesNaoFiscais.NroFabricacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPDVNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscais.PDVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPDVNull()
            Me(Me.tableGDFE_OperacoesNaoFiscais.PDVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVl_RecargaCelularNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscais.Vl_RecargaCelularColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVl_RecargaCelularNull()
            Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_RecargaCelularColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVl_RecargaCelularCancNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscais.Vl_RecargaCelularCancColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVl_RecargaCelularCancNull()
            Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_RecargaCelularCancColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVl_CupomFiscalNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscais.Vl_CupomFiscalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVl_CupomFiscalNull()
            Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_CupomFiscalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVl_CupomFiscalCancNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscais.Vl_CupomFiscalCancColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVl_CupomFiscalCancNull()
            Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_CupomFiscalCancColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVl_TotalNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscais.Vl_TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVl_TotalNull()
            Me(Me.tableGDFE_OperacoesNaoFiscais.Vl_TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataMovimentoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscais.DataMovimentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataMovimentoNull()
            Me(Me.tableGDFE_OperacoesNaoFiscais.DataMovimentoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_OperacoesNaoFiscaisSUBRow
        Inherits Global.System.Data.DataRow
        
        Private tableGDFE_OperacoesNaoFiscaisSUB As GDFE_OperacoesNaoFiscaisSUBDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGDFE_OperacoesNaoFiscaisSUB = CType(Me.Table,GDFE_OperacoesNaoFiscaisSUBDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NroFabricacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.NroFabricacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NroFabricacao' in table 'GDFE_OperacoesNaoFiscaisSUB' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.NroFabricacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PDV() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.PDVColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PDV' in table 'GDFE_OperacoesNaoFiscaisSUB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.PDVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vl_RecargaCelular() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_RecargaCelularColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vl_RecargaCelular' in table 'GDFE_OperacoesNaoFiscaisSUB' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_RecargaCelularColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vl_RecargaCelularCanc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_RecargaCelularCancColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vl_RecargaCelularCanc' in table 'GDFE_OperacoesNaoFiscaisSU"& _ 
                            "B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_RecargaCelularCancColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vl_CupomFiscal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_CupomFiscalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vl_CupomFiscal' in table 'GDFE_OperacoesNaoFiscaisSUB' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_CupomFiscalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vl_CupomFiscalCanc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_CupomFiscalCancColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vl_CupomFiscalCanc' in table 'GDFE_OperacoesNaoFiscaisSUB' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_CupomFiscalCancColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vl_Total() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_TotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vl_Total' in table 'GDFE_OperacoesNaoFiscaisSUB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMovimento() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.DataMovimentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataMovimento' in table 'GDFE_OperacoesNaoFiscaisSUB' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.DataMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNroFabricacaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscaisSUB.NroFabricacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNroFabricacaoNull()
            Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.NroFabricacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPDVNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscaisSUB.PDVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPDVNull()
            Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.PDVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVl_RecargaCelularNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_RecargaCelularColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVl_RecargaCelularNull()
            Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_RecargaCelularColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVl_RecargaCelularCancNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_RecargaCelularCancColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVl_RecargaCelularCancNull()
            Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_RecargaCelularCancColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVl_CupomFiscalNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_CupomFiscalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVl_CupomFiscalNull()
            Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_CupomFiscalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVl_CupomFiscalCancNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_CupomFiscalCancColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVl_CupomFiscalCancNull()
            Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_CupomFiscalCancColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVl_TotalNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVl_TotalNull()
            Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.Vl_TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataMovimentoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_OperacoesNaoFiscaisSUB.DataMovimentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataMovimentoNull()
            Me(Me.tableGDFE_OperacoesNaoFiscaisSUB.DataMovimentoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class GDFE_RelArqAuditoriaECFRow
        Inherits Global.System.Data.DataRow
        
        Private tableGDFE_RelArqAuditoriaECF As GDFE_RelArqAuditoriaECFDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGDFE_RelArqAuditoriaECF = CType(Me.Table,GDFE_RelArqAuditoriaECFDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Modelo() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.ModeloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Modelo' in table 'GDFE_RelArqAuditoriaECF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.ModeloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NroFabricacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.NroFabricacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NroFabricacao' in table 'GDFE_RelArqAuditoriaECF' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.NroFabricacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeqRecepcao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.SeqRecepcaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeqRecepcao' in table 'GDFE_RelArqAuditoriaECF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.SeqRecepcaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Produto() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.ProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Produto' in table 'GDFE_RelArqAuditoriaECF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.ProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescricaoProduto() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.DescricaoProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescricaoProduto' in table 'GDFE_RelArqAuditoriaECF' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.DescricaoProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConteudoAnterior() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.ConteudoAnteriorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConteudoAnterior' in table 'GDFE_RelArqAuditoriaECF' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.ConteudoAnteriorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConteudoAtual() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.ConteudoAtualColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConteudoAtual' in table 'GDFE_RelArqAuditoriaECF' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.ConteudoAtualColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraAlteracao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.DataHoraAlteracaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraAlteracao' in table 'GDFE_RelArqAuditoriaECF' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.DataHoraAlteracaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UsuarioAlteracao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.UsuarioAlteracaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UsuarioAlteracao' in table 'GDFE_RelArqAuditoriaECF' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.UsuarioAlteracaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConteudoCadastro() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.ConteudoCadastroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConteudoCadastro' in table 'GDFE_RelArqAuditoriaECF' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.ConteudoCadastroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorItem() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.ValorItemColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorItem' in table 'GDFE_RelArqAuditoriaECF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.ValorItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Identificacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.IdentificacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Identificacao' in table 'GDFE_RelArqAuditoriaECF' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.IdentificacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImpostoAtual() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.ImpostoAtualColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImpostoAtual' in table 'GDFE_RelArqAuditoriaECF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.ImpostoAtualColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

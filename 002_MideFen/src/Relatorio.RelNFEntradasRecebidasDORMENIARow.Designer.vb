Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RelNFEntradasRecebidasDORMENIARow
        Inherits Global.System.Data.DataRow
        
        Private tableRelNFEntradasRecebidasDORMENIA As RelNFEntradasRecebidasDORMENIADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRelNFEntradasRecebidasDORMENIA = CType(Me.Table,RelNFEntradasRecebidasDORMENIADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUM_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFEntradasRecebidasDORMENIA.NUM_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_DOC' in table 'RelNFEntradasRecebidasDORMENIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFEntradasRecebidasDORMENIA.NUM_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataEmissao() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRelNFEntradasRecebidasDORMENIA.DataEmissaoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataEmissao' in table 'RelNFEntradasRecebidasDORMENIA' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFEntradasRecebidasDORMENIA.DataEmissaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_PART() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFEntradasRecebidasDORMENIA.COD_PARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_PART' in table 'RelNFEntradasRecebidasDORMENIA' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFEntradasRecebidasDORMENIA.COD_PARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R150_PART_NOME() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFEntradasRecebidasDORMENIA.R150_PART_NOMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R150_PART_NOME' in table 'RelNFEntradasRecebidasDORMENIA' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFEntradasRecebidasDORMENIA.R150_PART_NOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_DOC() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRelNFEntradasRecebidasDORMENIA.VL_DOCColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_DOC' in table 'RelNFEntradasRecebidasDORMENIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFEntradasRecebidasDORMENIA.VL_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumeroNFE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFEntradasRecebidasDORMENIA.NumeroNFEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NumeroNFE' in table 'RelNFEntradasRecebidasDORMENIA' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFEntradasRecebidasDORMENIA.NumeroNFEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChaveAcessoNFE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFEntradasRecebidasDORMENIA.ChaveAcessoNFEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChaveAcessoNFE' in table 'RelNFEntradasRecebidasDORMENIA' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFEntradasRecebidasDORMENIA.ChaveAcessoNFEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R150_PART_UF() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFEntradasRecebidasDORMENIA.R150_PART_UFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R150_PART_UF' in table 'RelNFEntradasRecebidasDORMENIA' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFEntradasRecebidasDORMENIA.R150_PART_UFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJCPFEmitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFEntradasRecebidasDORMENIA.CNPJCPFEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJCPFEmitente' in table 'RelNFEntradasRecebidasDORMENIA' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFEntradasRecebidasDORMENIA.CNPJCPFEmitenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocialEmitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFEntradasRecebidasDORMENIA.RazaoSocialEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocialEmitente' in table 'RelNFEntradasRecebidasDORMENIA'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFEntradasRecebidasDORMENIA.RazaoSocialEmitenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UFEmitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFEntradasRecebidasDORMENIA.UFEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UFEmitente' in table 'RelNFEntradasRecebidasDORMENIA' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFEntradasRecebidasDORMENIA.UFEmitenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Status() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFEntradasRecebidasDORMENIA.StatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status' in table 'RelNFEntradasRecebidasDORMENIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFEntradasRecebidasDORMENIA.StatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Operacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFEntradasRecebidasDORMENIA.OperacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Operacao' in table 'RelNFEntradasRecebidasDORMENIA' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFEntradasRecebidasDORMENIA.OperacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUM_DOCNull() As Boolean
            Return Me.IsNull(Me.tableRelNFEntradasRecebidasDORMENIA.NUM_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUM_DOCNull()
            Me(Me.tableRelNFEntradasRecebidasDORMENIA.NUM_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoNull() As Boolean
            Return Me.IsNull(Me.tableRelNFEntradasRecebidasDORMENIA.DataEmissaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEmissaoNull()
            Me(Me.tableRelNFEntradasRecebidasDORMENIA.DataEmissaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_PARTNull() As Boolean
            Return Me.IsNull(Me.tableRelNFEntradasRecebidasDORMENIA.COD_PARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_PARTNull()
            Me(Me.tableRelNFEntradasRecebidasDORMENIA.COD_PARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR150_PART_NOMENull() As Boolean
            Return Me.IsNull(Me.tableRelNFEntradasRecebidasDORMENIA.R150_PART_NOMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR150_PART_NOMENull()
            Me(Me.tableRelNFEntradasRecebidasDORMENIA.R150_PART_NOMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_DOCNull() As Boolean
            Return Me.IsNull(Me.tableRelNFEntradasRecebidasDORMENIA.VL_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_DOCNull()
            Me(Me.tableRelNFEntradasRecebidasDORMENIA.VL_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNFENull() As Boolean
            Return Me.IsNull(Me.tableRelNFEntradasRecebidasDORMENIA.NumeroNFEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNFENull()
            Me(Me.tableRelNFEntradasRecebidasDORMENIA.NumeroNFEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChaveAcessoNFENull() As Boolean
            Return Me.IsNull(Me.tableRelNFEntradasRecebidasDORMENIA.ChaveAcessoNFEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChaveAcessoNFENull()
            Me(Me.tableRelNFEntradasRecebidasDORMENIA.ChaveAcessoNFEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR150_PART_UFNull() As Boolean
            Return Me.IsNull(Me.tableRelNFEntradasRecebidasDORMENIA.R150_PART_UFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR150_PART_UFNull()
            Me(Me.tableRelNFEntradasRecebidasDORMENIA.R150_PART_UFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNPJCPFEmitenteNull() As Boolean
            Return Me.IsNull(Me.tableRelNFEntradasRecebidasDORMENIA.CNPJCPFEmitenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNPJCPFEmitenteNull()
            Me(Me.tableRelNFEntradasRecebidasDORMENIA.CNPJCPFEmitenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocialEmitenteNull() As Boolean
            Return Me.IsNull(Me.tableRelNFEntradasRecebidasDORMENIA.RazaoSocialEmitenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocialEmitenteNull()
            Me(Me.tableRelNFEntradasRecebidasDORMENIA.RazaoSocialEmitenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUFEmitenteNull() As Boolean
            Return Me.IsNull(Me.tableRelNFEntradasRecebidasDORMENIA.UFEmitenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUFEmitenteNull()
            Me(Me.tableRelNFEntradasRecebidasDORMENIA.UFEmitenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStatusNull() As Boolean
            Return Me.IsNull(Me.tableRelNFEntradasRecebidasDORMENIA.StatusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStatusNull()
            Me(Me.tableRelNFEntradasRecebidasDORMENIA.StatusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOperacaoNull() As Boolean
            Return Me.IsNull(Me.tableRelNFEntradasRecebidasDORMENIA.OperacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOperacaoNull()
            Me(Me.tableRelNFEntradasRecebidasDORMENIA.OperacaoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class FEEFRow
        Inherits Global.System.Data.DataRow
        
        Private tableFEEF As FEEFDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFEEF = CType(Me.Table,FEEFDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableFEEF.COD_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_ITEM' in table 'FEEF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFEEF.COD_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descricao() As String
            Get
                Try 
                    Return CType(Me(Me.tableFEEF.DescricaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descricao' in table 'FEEF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFEEF.DescricaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorContabil() As String
            Get
                Try 
                    Return CType(Me(Me.tableFEEF.ValorContabilColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorContabil' in table 'FEEF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFEEF.ValorContabilColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CST() As String
            Get
                Try 
                    Return CType(Me(Me.tableFEEF.CSTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CST' in table 'FEEF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFEEF.CSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BaseICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFEEF.BaseICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BaseICMS' in table 'FEEF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFEEF.BaseICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AliqICMS_Reduc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFEEF.AliqICMS_ReducColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AliqICMS_Reduc' in table 'FEEF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFEEF.AliqICMS_ReducColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AliqICMS_Integral() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFEEF.AliqICMS_IntegralColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AliqICMS_Integral' in table 'FEEF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFEEF.AliqICMS_IntegralColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorICMS_Reduc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFEEF.ValorICMS_ReducColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorICMS_Reduc' in table 'FEEF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFEEF.ValorICMS_ReducColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorICMS_Integral() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFEEF.ValorICMS_IntegralColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorICMS_Integral' in table 'FEEF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFEEF.ValorICMS_IntegralColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BaseCalculo_FEEF() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFEEF.BaseCalculo_FEEFColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BaseCalculo_FEEF' in table 'FEEF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFEEF.BaseCalculo_FEEFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorICMS_FEEF() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFEEF.ValorICMS_FEEFColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorICMS_FEEF' in table 'FEEF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFEEF.ValorICMS_FEEFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Lei() As String
            Get
                Try 
                    Return CType(Me(Me.tableFEEF.LeiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Lei' in table 'FEEF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFEEF.LeiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableFEEF.COD_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ITEMNull()
            Me(Me.tableFEEF.COD_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoNull() As Boolean
            Return Me.IsNull(Me.tableFEEF.DescricaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoNull()
            Me(Me.tableFEEF.DescricaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorContabilNull() As Boolean
            Return Me.IsNull(Me.tableFEEF.ValorContabilColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorContabilNull()
            Me(Me.tableFEEF.ValorContabilColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCSTNull() As Boolean
            Return Me.IsNull(Me.tableFEEF.CSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCSTNull()
            Me(Me.tableFEEF.CSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBaseICMSNull() As Boolean
            Return Me.IsNull(Me.tableFEEF.BaseICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBaseICMSNull()
            Me(Me.tableFEEF.BaseICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAliqICMS_ReducNull() As Boolean
            Return Me.IsNull(Me.tableFEEF.AliqICMS_ReducColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAliqICMS_ReducNull()
            Me(Me.tableFEEF.AliqICMS_ReducColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAliqICMS_IntegralNull() As Boolean
            Return Me.IsNull(Me.tableFEEF.AliqICMS_IntegralColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAliqICMS_IntegralNull()
            Me(Me.tableFEEF.AliqICMS_IntegralColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorICMS_ReducNull() As Boolean
            Return Me.IsNull(Me.tableFEEF.ValorICMS_ReducColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorICMS_ReducNull()
            Me(Me.tableFEEF.ValorICMS_ReducColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorICMS_IntegralNull() As Boolean
            Return Me.IsNull(Me.tableFEEF.ValorICMS_IntegralColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorICMS_IntegralNull()
            Me(Me.tableFEEF.ValorICMS_IntegralColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBaseCalculo_FEEFNull() As Boolean
            Return Me.IsNull(Me.tableFEEF.BaseCalculo_FEEFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBaseCalculo_FEEFNull()
            Me(Me.tableFEEF.BaseCalculo_FEEFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorICMS_FEEFNull() As Boolean
            Return Me.IsNull(Me.tableFEEF.ValorICMS_FEEFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorICMS_FEEFNull()
            Me(Me.tableFEEF.ValorICMS_FEEFColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class

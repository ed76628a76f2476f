Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_RelNFRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Unidade() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.UnidadeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Unidade' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.UnidadeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Qtde() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.QtdeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Qtde' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.QtdeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValUni() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ValUniColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValUni' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ValUniColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValTot() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ValTotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValTot' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ValTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BaseCalculoICMSItem() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.BaseCalculoICMSItemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BaseCalculoICMSItem' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.BaseCalculoICMSItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorICMSItem() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ValorICMSItemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorICMSItem' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ValorICMSItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorIPI() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ValorIPIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorIPI' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ValorIPIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ICMS' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IPI() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.IPIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IPI' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.IPIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataEntrada() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.DataEntradaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataEntrada' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.DataEntradaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataSaida() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.DataSaidaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataSaida' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.DataSaidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChaveAcessoNFEMascara() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ChaveAcessoNFEMascaraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChaveAcessoNFEMascara' in table 'GDFE_RelNF' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ChaveAcessoNFEMascaraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TipoRegistro() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.TipoRegistroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TipoRegistro' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.TipoRegistroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodigoBarra() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.CodigoBarraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoBarra' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.CodigoBarraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NCM() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.NCMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NCM' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.NCMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Telefone() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.TelefoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Telefone' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.TelefoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Faturas() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.FaturasColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Faturas' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.FaturasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LogoEmpresa() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.LogoEmpresaColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LogoEmpresa' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.LogoEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodigoBarraFS() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.CodigoBarraFSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoBarraFS' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.CodigoBarraFSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChaveAcessoFSMascara() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ChaveAcessoFSMascaraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChaveAcessoFSMascara' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ChaveAcessoFSMascaraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property infAdProd() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.infAdProdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'infAdProd' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.infAdProdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsestacaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.estacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetestacaoNull()
            Me(Me.tableGDFE_RelNF.estacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSerieNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.SerieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSerieNull()
            Me(Me.tableGDFE_RelNF.SerieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.NumeroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNull()
            Me(Me.tableGDFE_RelNF.NumeroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.DataEmissaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEmissaoNull()
            Me(Me.tableGDFE_RelNF.DataEmissaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEntradaSaidaNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.DataEntradaSaidaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEntradaSaidaNull()
            Me(Me.tableGDFE_RelNF.DataEntradaSaidaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTipoEntradaSaidaNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.TipoEntradaSaidaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTipoEntradaSaidaNull()
            Me(Me.tableGDFE_RelNF.TipoEntradaSaidaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNaturezaOperacaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.NaturezaOperacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNaturezaOperacaoNull()
            Me(Me.tableGDFE_RelNF.NaturezaOperacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCFOPNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCFOPNull()
            Me(Me.tableGDFE_RelNF.CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIESubstNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.IESubstColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIESubstNull()
            Me(Me.tableGDFE_RelNF.IESubstColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCnpjCpfNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.CnpjCpfColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCnpjCpfNull()
            Me(Me.tableGDFE_RelNF.CnpjCpfColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocialNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.RazaoSocialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocialNull()
            Me(Me.tableGDFE_RelNF.RazaoSocialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEnderecoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.EnderecoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEnderecoNull()
            Me(Me.tableGDFE_RelNF.EnderecoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNroNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.NroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNroNull()
            Me(Me.tableGDFE_RelNF.NroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBairroNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.BairroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBairroNull()
            Me(Me.tableGDFE_RelNF.BairroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsComplementoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ComplementoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetComplementoNull()
            Me(Me.tableGDFE_RelNF.ComplementoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCidadeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.CidadeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCidadeNull()
            Me(Me.tableGDFE_RelNF.CidadeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUFNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.UFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUFNull()
            Me(Me.tableGDFE_RelNF.UFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCEPNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.CEPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCEPNull()
            Me(Me.tableGDFE_RelNF.CEPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIENull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.IEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIENull()
            Me(Me.tableGDFE_RelNF.IEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBaseICMSNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.BaseICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBaseICMSNull()
            Me(Me.tableGDFE_RelNF.BaseICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorICMSNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ValorICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorICMSNull()
            Me(Me.tableGDFE_RelNF.ValorICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBaseICMSSubsNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.BaseICMSSubsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBaseICMSSubsNull()
            Me(Me.tableGDFE_RelNF.BaseICMSSubsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorICMSSubsNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ValorICMSSubsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorICMSSubsNull()
            Me(Me.tableGDFE_RelNF.ValorICMSSubsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalProdutoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.TotalProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalProdutoNull()
            Me(Me.tableGDFE_RelNF.TotalProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorFreteNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ValorFreteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorFreteNull()
            Me(Me.tableGDFE_RelNF.ValorFreteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorSeguroNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ValorSeguroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorSeguroNull()
            Me(Me.tableGDFE_RelNF.ValorSeguroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorOutrasNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ValorOutrasColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorOutrasNull()
            Me(Me.tableGDFE_RelNF.ValorOutrasColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescontoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.DescontoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescontoNull()
            Me(Me.tableGDFE_RelNF.DescontoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalIPINull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.TotalIPIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalIPINull()
            Me(Me.tableGDFE_RelNF.TotalIPIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorTotalNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ValorTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorTotalNull()
            Me(Me.tableGDFE_RelNF.ValorTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalServicosNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.TotalServicosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalServicosNull()
            Me(Me.tableGDFE_RelNF.TotalServicosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorISSNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ValorISSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorISSNull()
            Me(Me.tableGDFE_RelNF.ValorISSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFretePorContaNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.FretePorContaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFretePorContaNull()
            Me(Me.tableGDFE_RelNF.FretePorContaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTransportadorNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.TransportadorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTransportadorNull()
            Me(Me.tableGDFE_RelNF.TransportadorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEnderecoTranspNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.EnderecoTranspColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEnderecoTranspNull()
            Me(Me.tableGDFE_RelNF.EnderecoTranspColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCidadeTranspNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.CidadeTranspColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCidadeTranspNull()
            Me(Me.tableGDFE_RelNF.CidadeTranspColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUFTranspNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.UFTranspColumn)
        End Function
        
    End Class
    
End Class

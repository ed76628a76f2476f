Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_RelNFRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Endereco() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.EnderecoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Endereco' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.EnderecoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nro() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.NroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nro' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.NroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bairro() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.BairroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bairro' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.BairroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Complemento() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ComplementoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Complemento' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ComplementoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cidade() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.CidadeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cidade' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.CidadeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UF() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.UFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UF' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.UFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CEP() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.CEPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CEP' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.CEPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IE() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.IEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IE' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.IEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BaseICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.BaseICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BaseICMS' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.BaseICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ValorICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorICMS' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ValorICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BaseICMSSubs() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.BaseICMSSubsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BaseICMSSubs' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.BaseICMSSubsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorICMSSubs() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ValorICMSSubsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorICMSSubs' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ValorICMSSubsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalProduto() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.TotalProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalProduto' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.TotalProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorFrete() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ValorFreteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorFrete' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ValorFreteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorSeguro() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ValorSeguroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorSeguro' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ValorSeguroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorOutras() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ValorOutrasColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorOutras' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ValorOutrasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Desconto() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.DescontoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Desconto' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.DescontoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalIPI() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.TotalIPIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalIPI' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.TotalIPIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ValorTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorTotal' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ValorTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalServicos() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.TotalServicosColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalServicos' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.TotalServicosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorISS() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ValorISSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorISS' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ValorISSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FretePorConta() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.FretePorContaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FretePorConta' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.FretePorContaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Transportador() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.TransportadorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Transportador' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.TransportadorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EnderecoTransp() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.EnderecoTranspColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EnderecoTransp' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.EnderecoTranspColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CidadeTransp() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.CidadeTranspColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CidadeTransp' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.CidadeTranspColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UFTransp() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.UFTranspColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UFTransp' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.UFTranspColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CGCTransp() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.CGCTranspColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CGCTransp' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.CGCTranspColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IETransp() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.IETranspColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IETransp' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.IETranspColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PlacaTransp() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.PlacaTranspColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PlacaTransp' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.PlacaTranspColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UFPlaca() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.UFPlacaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UFPlaca' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.UFPlacaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtdeVolume() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.QtdeVolumeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QtdeVolume' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.QtdeVolumeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MarcaVolume() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.MarcaVolumeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarcaVolume' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.MarcaVolumeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EspecieVolume() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.EspecieVolumeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EspecieVolume' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.EspecieVolumeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumeroVolume() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.NumeroVolumeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NumeroVolume' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.NumeroVolumeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PesoLiquido() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.PesoLiquidoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PesoLiquido' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.PesoLiquidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PesoBruto() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.PesoBrutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PesoBruto' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.PesoBrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ObsFisco() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ObsFiscoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ObsFisco' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ObsFiscoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ObsContribuinte() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ObsContribuinteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ObsContribuinte' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ObsContribuinteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChaveAcessoNFE() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.ChaveAcessoNFEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChaveAcessoNFE' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.ChaveAcessoNFEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sequencial() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.SequencialColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sequencial' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.SequencialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodigoProduto() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.CodigoProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoProduto' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.CodigoProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descricao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.DescricaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descricao' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.DescricaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CST() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.CSTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CST' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.CSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CFOPItem() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNF.CFOPItemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFOPItem' in table 'GDFE_RelNF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNF.CFOPItemColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

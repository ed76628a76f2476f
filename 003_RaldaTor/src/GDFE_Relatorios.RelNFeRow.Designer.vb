Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_RelNFRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUFTranspNull()
            Me(Me.tableGDFE_RelNF.UFTranspColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCGCTranspNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.CGCTranspColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCGCTranspNull()
            Me(Me.tableGDFE_RelNF.CGCTranspColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIETranspNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.IETranspColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIETranspNull()
            Me(Me.tableGDFE_RelNF.IETranspColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPlacaTranspNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.PlacaTranspColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPlacaTranspNull()
            Me(Me.tableGDFE_RelNF.PlacaTranspColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUFPlacaNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.UFPlacaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUFPlacaNull()
            Me(Me.tableGDFE_RelNF.UFPlacaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtdeVolumeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.QtdeVolumeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtdeVolumeNull()
            Me(Me.tableGDFE_RelNF.QtdeVolumeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMarcaVolumeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.MarcaVolumeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMarcaVolumeNull()
            Me(Me.tableGDFE_RelNF.MarcaVolumeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEspecieVolumeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.EspecieVolumeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEspecieVolumeNull()
            Me(Me.tableGDFE_RelNF.EspecieVolumeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroVolumeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.NumeroVolumeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroVolumeNull()
            Me(Me.tableGDFE_RelNF.NumeroVolumeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPesoLiquidoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.PesoLiquidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPesoLiquidoNull()
            Me(Me.tableGDFE_RelNF.PesoLiquidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPesoBrutoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.PesoBrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPesoBrutoNull()
            Me(Me.tableGDFE_RelNF.PesoBrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsObsFiscoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ObsFiscoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetObsFiscoNull()
            Me(Me.tableGDFE_RelNF.ObsFiscoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsObsContribuinteNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ObsContribuinteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetObsContribuinteNull()
            Me(Me.tableGDFE_RelNF.ObsContribuinteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChaveAcessoNFENull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ChaveAcessoNFEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChaveAcessoNFENull()
            Me(Me.tableGDFE_RelNF.ChaveAcessoNFEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSequencialNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.SequencialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSequencialNull()
            Me(Me.tableGDFE_RelNF.SequencialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodigoProdutoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.CodigoProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodigoProdutoNull()
            Me(Me.tableGDFE_RelNF.CodigoProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.DescricaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoNull()
            Me(Me.tableGDFE_RelNF.DescricaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCSTNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.CSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCSTNull()
            Me(Me.tableGDFE_RelNF.CSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCFOPItemNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.CFOPItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCFOPItemNull()
            Me(Me.tableGDFE_RelNF.CFOPItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUnidadeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.UnidadeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUnidadeNull()
            Me(Me.tableGDFE_RelNF.UnidadeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtdeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.QtdeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtdeNull()
            Me(Me.tableGDFE_RelNF.QtdeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValUniNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ValUniColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValUniNull()
            Me(Me.tableGDFE_RelNF.ValUniColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValTotNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ValTotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValTotNull()
            Me(Me.tableGDFE_RelNF.ValTotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBaseCalculoICMSItemNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.BaseCalculoICMSItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBaseCalculoICMSItemNull()
            Me(Me.tableGDFE_RelNF.BaseCalculoICMSItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorICMSItemNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ValorICMSItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorICMSItemNull()
            Me(Me.tableGDFE_RelNF.ValorICMSItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorIPINull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ValorIPIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorIPINull()
            Me(Me.tableGDFE_RelNF.ValorIPIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsICMSNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetICMSNull()
            Me(Me.tableGDFE_RelNF.ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIPINull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.IPIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIPINull()
            Me(Me.tableGDFE_RelNF.IPIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEntradaNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.DataEntradaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEntradaNull()
            Me(Me.tableGDFE_RelNF.DataEntradaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataSaidaNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.DataSaidaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataSaidaNull()
            Me(Me.tableGDFE_RelNF.DataSaidaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChaveAcessoNFEMascaraNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ChaveAcessoNFEMascaraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChaveAcessoNFEMascaraNull()
            Me(Me.tableGDFE_RelNF.ChaveAcessoNFEMascaraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTipoRegistroNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.TipoRegistroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTipoRegistroNull()
            Me(Me.tableGDFE_RelNF.TipoRegistroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodigoBarraNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.CodigoBarraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodigoBarraNull()
            Me(Me.tableGDFE_RelNF.CodigoBarraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNCMNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.NCMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNCMNull()
            Me(Me.tableGDFE_RelNF.NCMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTelefoneNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.TelefoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTelefoneNull()
            Me(Me.tableGDFE_RelNF.TelefoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFaturasNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.FaturasColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFaturasNull()
            Me(Me.tableGDFE_RelNF.FaturasColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLogoEmpresaNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.LogoEmpresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLogoEmpresaNull()
            Me(Me.tableGDFE_RelNF.LogoEmpresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodigoBarraFSNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.CodigoBarraFSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodigoBarraFSNull()
            Me(Me.tableGDFE_RelNF.CodigoBarraFSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChaveAcessoFSMascaraNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.ChaveAcessoFSMascaraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChaveAcessoFSMascaraNull()
            Me(Me.tableGDFE_RelNF.ChaveAcessoFSMascaraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsinfAdProdNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNF.infAdProdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetinfAdProdNull()
            Me(Me.tableGDFE_RelNF.infAdProdColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class GDFE_RelNFeRow
        Inherits Global.System.Data.DataRow
        
        Private tableGDFE_RelNFe As GDFE_RelNFeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGDFE_RelNFe = CType(Me.Table,GDFE_RelNFeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Serie() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.SerieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Serie' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.SerieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Numero() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.NumeroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Numero' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.NumeroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataEmissao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.DataEmissaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataEmissao' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.DataEmissaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CnpjCpf() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.CnpjCpfColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CnpjCpf' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.CnpjCpfColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocial() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.RazaoSocialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocial' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.RazaoSocialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.ValorTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorTotal' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.ValorTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumeroNFe() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.NumeroNFeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NumeroNFE' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.NumeroNFeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChaveAcessoNFe() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.ChaveAcessoNFeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChaveAcessoNFE' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.ChaveAcessoNFeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeqRecepcao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.SeqRecepcaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeqRecepcao' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.SeqRecepcaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AmbienteSubmetido() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.AmbienteSubmetidoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AmbienteSubmetido' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.AmbienteSubmetidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraEnvio() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.DataHoraEnvioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraEnvio' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.DataHoraEnvioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UF() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.UFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UF' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.UFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Email() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.EmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Email' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.EmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodigoResposta() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.CodigoRespostaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoResposta' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.CodigoRespostaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MensagemResposta() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.MensagemRespostaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MensagemResposta' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.MensagemRespostaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReciboSefaz() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.ReciboSefazColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReciboSefaz' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.ReciboSefazColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraRecibo() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.DataHoraReciboColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraRecibo' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.DataHoraReciboColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RelNFeRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataEmissao() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.DataEmissaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataEmissao' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.DataEmissaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CnpjCpf() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.CnpjCpfColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CnpjCpf' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.CnpjCpfColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocial() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.RazaoSocialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocial' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.RazaoSocialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.ValorTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorTotal' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.ValorTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumeroNFe() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.NumeroNFeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NumeroNFE' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.NumeroNFeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChaveAcessoNFe() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.ChaveAcessoNFeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChaveAcessoNFE' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.ChaveAcessoNFeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeqRecepcao() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.SeqRecepcaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeqRecepcao' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.SeqRecepcaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AmbienteSubmetido() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.AmbienteSubmetidoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AmbienteSubmetido' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.AmbienteSubmetidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraEnvio() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.DataHoraEnvioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraEnvio' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.DataHoraEnvioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UF() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.UFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UF' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.UFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Email() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.EmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Email' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.EmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodigoResposta() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.CodigoRespostaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoResposta' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.CodigoRespostaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MensagemResposta() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.MensagemRespostaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MensagemResposta' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.MensagemRespostaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReciboSefaz() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.ReciboSefazColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReciboSefaz' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.ReciboSefazColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraRecibo() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.DataHoraReciboColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraRecibo' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.DataHoraReciboColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProtocoloSefaz() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.ProtocoloSefazColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProtocoloSefaz' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.ProtocoloSefazColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJCPFEmitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.CNPJCPFEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJCPFEmitente' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.CNPJCPFEmitenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocialEmitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.RazaoSocialEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocialEmitente' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.RazaoSocialEmitenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StatusConsultaNFe() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.StatusConsultaNFeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StatusConsultaNFe' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.StatusConsultaNFeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraConsultaNFe() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.DataHoraConsultaNFeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraConsultaNFe' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.DataHoraConsultaNFeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodigoDoEvento() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.CodigoDoEventoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoDoEvento' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.CodigoDoEventoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescricaoEvento() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.DescricaoEventoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescricaoEvento' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.DescricaoEventoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ModeloDocumento() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.ModeloDocumentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ModeloDocumento' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.ModeloDocumentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProtocoloSefazManif() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.ProtocoloSefazManifColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProtocoloSefazManif' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.ProtocoloSefazManifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSerieNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.SerieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSerieNull()
            Me(Me.tableRelNFe.SerieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.NumeroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNull()
            Me(Me.tableRelNFe.NumeroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.DataEmissaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEmissaoNull()
            Me(Me.tableRelNFe.DataEmissaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCnpjCpfNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.CnpjCpfColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCnpjCpfNull()
            Me(Me.tableRelNFe.CnpjCpfColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocialNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.RazaoSocialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocialNull()
            Me(Me.tableRelNFe.RazaoSocialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorTotalNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.ValorTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorTotalNull()
            Me(Me.tableRelNFe.ValorTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNFeNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.NumeroNFeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNFeNull()
            Me(Me.tableRelNFe.NumeroNFeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChaveAcessoNFeNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.ChaveAcessoNFeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChaveAcessoNFeNull()
            Me(Me.tableRelNFe.ChaveAcessoNFeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeqRecepcaoNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.SeqRecepcaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeqRecepcaoNull()
            Me(Me.tableRelNFe.SeqRecepcaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAmbienteSubmetidoNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.AmbienteSubmetidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAmbienteSubmetidoNull()
            Me(Me.tableRelNFe.AmbienteSubmetidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataHoraEnvioNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.DataHoraEnvioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataHoraEnvioNull()
            Me(Me.tableRelNFe.DataHoraEnvioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUFNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.UFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUFNull()
            Me(Me.tableRelNFe.UFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmailNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.EmailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmailNull()
            Me(Me.tableRelNFe.EmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodigoRespostaNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.CodigoRespostaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodigoRespostaNull()
            Me(Me.tableRelNFe.CodigoRespostaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMensagemRespostaNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.MensagemRespostaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMensagemRespostaNull()
            Me(Me.tableRelNFe.MensagemRespostaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReciboSefazNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.ReciboSefazColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReciboSefazNull()
            Me(Me.tableRelNFe.ReciboSefazColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataHoraReciboNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.DataHoraReciboColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataHoraReciboNull()
            Me(Me.tableRelNFe.DataHoraReciboColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProtocoloSefazNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.ProtocoloSefazColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProtocoloSefazNull()
            Me(Me.tableRelNFe.ProtocoloSefazColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNPJCPFEmitenteNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.CNPJCPFEmitenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNPJCPFEmitenteNull()
            Me(Me.tableRelNFe.CNPJCPFEmitenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocialEmitenteNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.RazaoSocialEmitenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocialEmitenteNull()
            Me(Me.tableRelNFe.RazaoSocialEmitenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStatusConsultaNFeNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.StatusConsultaNFeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStatusConsultaNFeNull()
            Me(Me.tableRelNFe.StatusConsultaNFeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataHoraConsultaNFeNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.DataHoraConsultaNFeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataHoraConsultaNFeNull()
            Me(Me.tableRelNFe.DataHoraConsultaNFeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodigoDoEventoNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.CodigoDoEventoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodigoDoEventoNull()
            Me(Me.tableRelNFe.CodigoDoEventoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoEventoNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.DescricaoEventoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoEventoNull()
            Me(Me.tableRelNFe.DescricaoEventoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsModeloDocumentoNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.ModeloDocumentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetModeloDocumentoNull()
            Me(Me.tableRelNFe.ModeloDocumentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProtocoloSefazManifNull() As Boolean
            Return Me.IsNull(Me.tableRelNFe.ProtocoloSefazManifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProtocoloSefazManifNull()
            Me(Me.tableRelNFe.ProtocoloSefazManifColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DivergenciasNCMRow
        Inherits Global.System.Data.DataRow
        
        Private tableDivergenciasNCM As DivergenciasNCMDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDivergenciasNCM = CType(Me.Table,DivergenciasNCMDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Produto() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasNCM.ProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Produto' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasNCM.ProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descricao() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasNCM.DescricaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descricao' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasNCM.DescricaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NCMCadastro() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasNCM.NCMCadastroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NCMCadastro' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasNCM.NCMCadastroColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

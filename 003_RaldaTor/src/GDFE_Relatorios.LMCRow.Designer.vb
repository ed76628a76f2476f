Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_RelNFeRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProtocoloSefaz() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.ProtocoloSefazColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProtocoloSefaz' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.ProtocoloSefazColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJCPFEmitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.CNPJCPFEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJCPFEmitente' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.CNPJCPFEmitenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocialEmitente() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.RazaoSocialEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocialEmitente' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.RazaoSocialEmitenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StatusConsultaNFe() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.StatusConsultaNFeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StatusConsultaNFe' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.StatusConsultaNFeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraConsultaNFe() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelNFe.DataHoraConsultaNFeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraConsultaNFe' in table 'GDFE_RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelNFe.DataHoraConsultaNFeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSerieNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.SerieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSerieNull()
            Me(Me.tableGDFE_RelNFe.SerieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.NumeroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNull()
            Me(Me.tableGDFE_RelNFe.NumeroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.DataEmissaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEmissaoNull()
            Me(Me.tableGDFE_RelNFe.DataEmissaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCnpjCpfNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.CnpjCpfColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCnpjCpfNull()
            Me(Me.tableGDFE_RelNFe.CnpjCpfColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocialNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.RazaoSocialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocialNull()
            Me(Me.tableGDFE_RelNFe.RazaoSocialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorTotalNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.ValorTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorTotalNull()
            Me(Me.tableGDFE_RelNFe.ValorTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNFeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.NumeroNFeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNFeNull()
            Me(Me.tableGDFE_RelNFe.NumeroNFeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChaveAcessoNFeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.ChaveAcessoNFeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChaveAcessoNFeNull()
            Me(Me.tableGDFE_RelNFe.ChaveAcessoNFeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeqRecepcaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.SeqRecepcaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeqRecepcaoNull()
            Me(Me.tableGDFE_RelNFe.SeqRecepcaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAmbienteSubmetidoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.AmbienteSubmetidoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAmbienteSubmetidoNull()
            Me(Me.tableGDFE_RelNFe.AmbienteSubmetidoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataHoraEnvioNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.DataHoraEnvioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataHoraEnvioNull()
            Me(Me.tableGDFE_RelNFe.DataHoraEnvioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUFNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.UFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUFNull()
            Me(Me.tableGDFE_RelNFe.UFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmailNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.EmailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmailNull()
            Me(Me.tableGDFE_RelNFe.EmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodigoRespostaNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.CodigoRespostaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodigoRespostaNull()
            Me(Me.tableGDFE_RelNFe.CodigoRespostaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMensagemRespostaNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.MensagemRespostaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMensagemRespostaNull()
            Me(Me.tableGDFE_RelNFe.MensagemRespostaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReciboSefazNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.ReciboSefazColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReciboSefazNull()
            Me(Me.tableGDFE_RelNFe.ReciboSefazColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataHoraReciboNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.DataHoraReciboColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataHoraReciboNull()
            Me(Me.tableGDFE_RelNFe.DataHoraReciboColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProtocoloSefazNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.ProtocoloSefazColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProtocoloSefazNull()
            Me(Me.tableGDFE_RelNFe.ProtocoloSefazColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNPJCPFEmitenteNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.CNPJCPFEmitenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNPJCPFEmitenteNull()
            Me(Me.tableGDFE_RelNFe.CNPJCPFEmitenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocialEmitenteNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.RazaoSocialEmitenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocialEmitenteNull()
            Me(Me.tableGDFE_RelNFe.RazaoSocialEmitenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStatusConsultaNFeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.StatusConsultaNFeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStatusConsultaNFeNull()
            Me(Me.tableGDFE_RelNFe.StatusConsultaNFeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataHoraConsultaNFeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelNFe.DataHoraConsultaNFeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataHoraConsultaNFeNull()
            Me(Me.tableGDFE_RelNFe.DataHoraConsultaNFeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class GDFE_LMCRow
        Inherits Global.System.Data.DataRow
        
        Private tableGDFE_LMC As GDFE_LMCDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGDFE_LMC = CType(Me.Table,GDFE_LMCDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Folha() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FolhaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Folha' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FolhaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Data() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.DataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Data' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.DataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Produto() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ProdutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Produto' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ProdutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NT1() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NT1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NT1' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NT1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NT2() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NT2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NT2' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NT2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NT3() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NT3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NT3' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NT3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NT4() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NT4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NT4' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NT4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NT5() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NT5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NT5' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NT5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NT6() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NT6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NT6' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NT6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NF1() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NF1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NF1' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NF1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NF2() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NF2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NF2' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NF2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NF3() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NF3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NF3' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NF3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NF4() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NF4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NF4' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NF4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NF5() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NF5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NF5' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NF5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NF6() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NF6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NF6' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NF6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATANF1() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.DATANF1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATANF1' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.DATANF1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATANF2() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.DATANF2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATANF2' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.DATANF2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATANF3() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.DATANF3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATANF3' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.DATANF3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATANF4() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.DATANF4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATANF4' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.DATANF4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATANF5() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.DATANF5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATANF5' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.DATANF5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATANF6() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.DATANF6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATANF6' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.DATANF6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUEDESCARGA1() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUEDESCARGA1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUEDESCARGA1' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUEDESCARGA1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUEDESCARGA2() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUEDESCARGA2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUEDESCARGA2' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUEDESCARGA2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUEDESCARGA3() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUEDESCARGA3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUEDESCARGA3' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUEDESCARGA3Column) = value
            End Set
        End Property
        
    End Class
    
End Class

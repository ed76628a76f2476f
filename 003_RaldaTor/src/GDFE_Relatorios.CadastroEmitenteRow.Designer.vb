Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_RelECFcomProtocoloRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataHoraProcessamentoSefazNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelECFcomProtocolo.DataHoraProcessamentoSefazColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataHoraProcessamentoSefazNull()
            Me(Me.tableGDFE_RelECFcomProtocolo.DataHoraProcessamentoSefazColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtdeCupomProcesadoSefazNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelECFcomProtocolo.QtdeCupomProcesadoSefazColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtdeCupomProcesadoSefazNull()
            Me(Me.tableGDFE_RelECFcomProtocolo.QtdeCupomProcesadoSefazColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUltimaMensagemSefazNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelECFcomProtocolo.UltimaMensagemSefazColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUltimaMensagemSefazNull()
            Me(Me.tableGDFE_RelECFcomProtocolo.UltimaMensagemSefazColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomeArquivoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelECFcomProtocolo.NomeArquivoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomeArquivoNull()
            Me(Me.tableGDFE_RelECFcomProtocolo.NomeArquivoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_RelQuebraSeqSATRow
        Inherits Global.System.Data.DataRow
        
        Private tableGDFE_RelQuebraSeqSAT As GDFE_RelQuebraSeqSATDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGDFE_RelQuebraSeqSAT = CType(Me.Table,GDFE_RelQuebraSeqSATDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NSerieSAT() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelQuebraSeqSAT.NSerieSATColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NSerieSAT' in table 'GDFE_RelQuebraSeqSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelQuebraSeqSAT.NSerieSATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataEmissao() As Date
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelQuebraSeqSAT.DataEmissaoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataEmissao' in table 'GDFE_RelQuebraSeqSAT' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelQuebraSeqSAT.DataEmissaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UltimoCFeAnterior() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelQuebraSeqSAT.UltimoCFeAnteriorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UltimoCFeAnterior' in table 'GDFE_RelQuebraSeqSAT' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelQuebraSeqSAT.UltimoCFeAnteriorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrimeiroCFe() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelQuebraSeqSAT.PrimeiroCFeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrimeiroCFe' in table 'GDFE_RelQuebraSeqSAT' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelQuebraSeqSAT.PrimeiroCFeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FaixasAusentes() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelQuebraSeqSAT.FaixasAusentesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FaixasAusentes' in table 'GDFE_RelQuebraSeqSAT' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelQuebraSeqSAT.FaixasAusentesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNSerieSATNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelQuebraSeqSAT.NSerieSATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNSerieSATNull()
            Me(Me.tableGDFE_RelQuebraSeqSAT.NSerieSATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelQuebraSeqSAT.DataEmissaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEmissaoNull()
            Me(Me.tableGDFE_RelQuebraSeqSAT.DataEmissaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUltimoCFeAnteriorNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelQuebraSeqSAT.UltimoCFeAnteriorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUltimoCFeAnteriorNull()
            Me(Me.tableGDFE_RelQuebraSeqSAT.UltimoCFeAnteriorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrimeiroCFeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelQuebraSeqSAT.PrimeiroCFeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrimeiroCFeNull()
            Me(Me.tableGDFE_RelQuebraSeqSAT.PrimeiroCFeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFaixasAusentesNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelQuebraSeqSAT.FaixasAusentesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFaixasAusentesNull()
            Me(Me.tableGDFE_RelQuebraSeqSAT.FaixasAusentesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class GDFE_CadastroEmitenteRow
        Inherits Global.System.Data.DataRow
        
        Private tableGDFE_CadastroEmitente As GDFE_CadastroEmitenteDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGDFE_CadastroEmitente = CType(Me.Table,GDFE_CadastroEmitenteDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Numero() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.NumeroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Numero' in table 'GDFE_CadastroEmitente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.NumeroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChaveAcesso() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.ChaveAcessoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChaveAcesso' in table 'GDFE_CadastroEmitente' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.ChaveAcessoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataEmissao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.DataEmissaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataEmissao' in table 'GDFE_CadastroEmitente' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.DataEmissaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Participante() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.ParticipanteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Participante' in table 'GDFE_CadastroEmitente' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.ParticipanteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJ() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.CNPJColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJ' in table 'GDFE_CadastroEmitente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.CNPJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.ValorTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorTotal' in table 'GDFE_CadastroEmitente' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.ValorTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraConsulta() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.DataHoraConsultaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraConsulta' in table 'GDFE_CadastroEmitente' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.DataHoraConsultaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Endereco() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.EnderecoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Endereco' in table 'GDFE_CadastroEmitente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.EnderecoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumEndereco() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.NumEnderecoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NumEndereco' in table 'GDFE_CadastroEmitente' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.NumEnderecoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bairro() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.BairroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bairro' in table 'GDFE_CadastroEmitente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.BairroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Complemento() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.ComplementoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Complemento' in table 'GDFE_CadastroEmitente' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.ComplementoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Municipio() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.MunicipioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Municipio' in table 'GDFE_CadastroEmitente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.MunicipioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UF() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.UFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UF' in table 'GDFE_CadastroEmitente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.UFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CEP() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.CEPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CEP' in table 'GDFE_CadastroEmitente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.CEPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IndCredSitNfe() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.IndCredSitNfeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IndCredSitNfe' in table 'GDFE_CadastroEmitente' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.IndCredSitNfeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SitCadastralEmit() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.SitCadastralEmitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SitCadastralEmit' in table 'GDFE_CadastroEmitente' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.SitCadastralEmitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SER() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.SERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SER' in table 'GDFE_CadastroEmitente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.SERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property consultacademitxml() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.consultacademitxmlColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Consultacademitxml' in table 'GDFE_CadastroEmitente' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.consultacademitxmlColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJDestinatario() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.CNPJDestinatarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJDestinatario' in table 'GDFE_CadastroEmitente' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.CNPJDestinatarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocialDestinatario() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.RazaoSocialDestinatarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocialDestinatario' in table 'GDFE_CadastroEmitente"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.RazaoSocialDestinatarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LogradouroDestinatario() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.LogradouroDestinatarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LogradouroDestinatario' in table 'GDFE_CadastroEmitente'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.LogradouroDestinatarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumDestinatario() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.NumDestinatarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NumDestinatario' in table 'GDFE_CadastroEmitente' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.NumDestinatarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ComplementoDestinatario() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.ComplementoDestinatarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ComplementoDestinatario' in table 'GDFE_CadastroEmitente"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.ComplementoDestinatarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MunicipioDestinario() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.MunicipioDestinarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MunicipioDestinario' in table 'GDFE_CadastroEmitente' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.MunicipioDestinarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CepDestinatario() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.CepDestinatarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CepDestinatario' in table 'GDFE_CadastroEmitente' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.CepDestinatarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UFDestinatario() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.UFDestinatarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UFDestinatario' in table 'GDFE_CadastroEmitente' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.UFDestinatarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BairroDestinatario() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CadastroEmitente.BairroDestinatarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BairroDestinatario' in table 'GDFE_CadastroEmitente' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CadastroEmitente.BairroDestinatarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.NumeroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNull()
            Me(Me.tableGDFE_CadastroEmitente.NumeroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChaveAcessoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.ChaveAcessoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChaveAcessoNull()
            Me(Me.tableGDFE_CadastroEmitente.ChaveAcessoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.DataEmissaoColumn)
        End Function
        
    End Class
    
End Class

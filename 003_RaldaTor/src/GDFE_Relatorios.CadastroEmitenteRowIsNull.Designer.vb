Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet

    Partial Public Class GDFE_CadastroEmitenteRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDataEmissaoNull()
            Me(Me.tableGDFE_CadastroEmitente.DataEmissaoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsParticipanteNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.ParticipanteColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetParticipanteNull()
            Me(Me.tableGDFE_CadastroEmitente.ParticipanteColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCNPJNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.CNPJColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCNPJNull()
            Me(Me.tableGDFE_CadastroEmitente.CNPJColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsValorTotalNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.ValorTotalColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetValorTotalNull()
            Me(Me.tableGDFE_CadastroEmitente.ValorTotalColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDataHoraConsultaNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.DataHoraConsultaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDataHoraConsultaNull()
            Me(Me.tableGDFE_CadastroEmitente.DataHoraConsultaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsEnderecoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.EnderecoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetEnderecoNull()
            Me(Me.tableGDFE_CadastroEmitente.EnderecoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNumEnderecoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.NumEnderecoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNumEnderecoNull()
            Me(Me.tableGDFE_CadastroEmitente.NumEnderecoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBairroNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.BairroColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBairroNull()
            Me(Me.tableGDFE_CadastroEmitente.BairroColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsComplementoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.ComplementoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetComplementoNull()
            Me(Me.tableGDFE_CadastroEmitente.ComplementoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsMunicipioNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.MunicipioColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetMunicipioNull()
            Me(Me.tableGDFE_CadastroEmitente.MunicipioColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsUFNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.UFColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetUFNull()
            Me(Me.tableGDFE_CadastroEmitente.UFColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCEPNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.CEPColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCEPNull()
            Me(Me.tableGDFE_CadastroEmitente.CEPColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIndCredSitNfeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.IndCredSitNfeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIndCredSitNfeNull()
            Me(Me.tableGDFE_CadastroEmitente.IndCredSitNfeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsSitCadastralEmitNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.SitCadastralEmitColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetSitCadastralEmitNull()
            Me(Me.tableGDFE_CadastroEmitente.SitCadastralEmitColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsSERNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.SERColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetSERNull()
            Me(Me.tableGDFE_CadastroEmitente.SERColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsconsultacademitxmlNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.consultacademitxmlColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetconsultacademitxmlNull()
            Me(Me.tableGDFE_CadastroEmitente.consultacademitxmlColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCNPJDestinatarioNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.CNPJDestinatarioColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCNPJDestinatarioNull()
            Me(Me.tableGDFE_CadastroEmitente.CNPJDestinatarioColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsRazaoSocialDestinatarioNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.RazaoSocialDestinatarioColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetRazaoSocialDestinatarioNull()
            Me(Me.tableGDFE_CadastroEmitente.RazaoSocialDestinatarioColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsLogradouroDestinatarioNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.LogradouroDestinatarioColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetLogradouroDestinatarioNull()
            Me(Me.tableGDFE_CadastroEmitente.LogradouroDestinatarioColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNumDestinatarioNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.NumDestinatarioColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNumDestinatarioNull()
            Me(Me.tableGDFE_CadastroEmitente.NumDestinatarioColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsComplementoDestinatarioNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.ComplementoDestinatarioColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetComplementoDestinatarioNull()
            Me(Me.tableGDFE_CadastroEmitente.ComplementoDestinatarioColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsMunicipioDestinarioNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.MunicipioDestinarioColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetMunicipioDestinarioNull()
            Me(Me.tableGDFE_CadastroEmitente.MunicipioDestinarioColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCepDestinatarioNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.CepDestinatarioColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCepDestinatarioNull()
            Me(Me.tableGDFE_CadastroEmitente.CepDestinatarioColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsUFDestinatarioNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.UFDestinatarioColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetUFDestinatarioNull()
            Me(Me.tableGDFE_CadastroEmitente.UFDestinatarioColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBairroDestinatarioNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CadastroEmitente.BairroDestinatarioColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBairroDestinatarioNull()
            Me(Me.tableGDFE_CadastroEmitente.BairroDestinatarioColumn) = Global.System.Convert.DBNull
        End Sub

    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class GDFE_RelExpurgoXMLECFRow
        Inherits Global.System.Data.DataRow

        Private tableGDFE_RelExpurgoXMLECF As GDFE_RelExpurgoXMLECFDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGDFE_RelExpurgoXMLECF = CType(Me.Table, GDFE_RelExpurgoXMLECFDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DataMovimento() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_RelExpurgoXMLECF.DataMovimentoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataMovimento' in table 'GDFE_RelExpurgoXMLECF' is DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_RelExpurgoXMLECF.DataMovimentoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NroFabricacao() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_RelExpurgoXMLECF.NroFabricacaoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NroFabricacao' in table 'GDFE_RelExpurgoXMLECF' is DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_RelExpurgoXMLECF.NroFabricacaoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NomeArquivoPasta() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_RelExpurgoXMLECF.NomeArquivoPastaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NomeArquivoPasta' in table 'GDFE_RelExpurgoXMLECF' is DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_RelExpurgoXMLECF.NomeArquivoPastaColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TipoArquivo() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_RelExpurgoXMLECF.TipoArquivoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TipoArquivo' in table 'GDFE_RelExpurgoXMLECF' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_RelExpurgoXMLECF.TipoArquivoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Sequencial() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_RelExpurgoXMLECF.SequencialColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sequencial' in table 'GDFE_RelExpurgoXMLECF' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_RelExpurgoXMLECF.SequencialColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDataMovimentoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelExpurgoXMLECF.DataMovimentoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDataMovimentoNull()
            Me(Me.tableGDFE_RelExpurgoXMLECF.DataMovimentoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNroFabricacaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelExpurgoXMLECF.NroFabricacaoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNroFabricacaoNull()
            Me(Me.tableGDFE_RelExpurgoXMLECF.NroFabricacaoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNomeArquivoPastaNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelExpurgoXMLECF.NomeArquivoPastaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNomeArquivoPastaNull()
            Me(Me.tableGDFE_RelExpurgoXMLECF.NomeArquivoPastaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTipoArquivoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelExpurgoXMLECF.TipoArquivoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTipoArquivoNull()
            Me(Me.tableGDFE_RelExpurgoXMLECF.TipoArquivoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsSequencialNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelExpurgoXMLECF.SequencialColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetSequencialNull()
            Me(Me.tableGDFE_RelExpurgoXMLECF.SequencialColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class GDFE_CupomSATRow
        Inherits Global.System.Data.DataRow

        Private tableGDFE_CupomSAT As GDFE_CupomSATDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGDFE_CupomSAT = CType(Me.Table, GDFE_CupomSATDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TIPODOCUMENTO() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.TIPODOCUMENTOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TIPODOCUMENTO' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.TIPODOCUMENTOColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property EXTRATO() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.EXTRATOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EXTRATO' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.EXTRATOColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NOME_RAZAOSOCIAL() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.NOME_RAZAOSOCIALColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NOME_RAZAOSOCIAL' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.NOME_RAZAOSOCIALColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NOME_FANTASIA() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.NOME_FANTASIAColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NOME_FANTASIA' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.NOME_FANTASIAColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ENDERECO() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.ENDERECOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ENDERECO' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.ENDERECOColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CNPJCPF() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.CNPJCPFColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJCPF' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.CNPJCPFColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IE() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.IEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IE' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.IEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IM() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.IMColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IM' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.IMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CNPJ_CONSUMIDOR() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.CNPJ_CONSUMIDORColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJ_CONSUMIDOR' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.CNPJ_CONSUMIDORColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NOME_CONSUMIDOR() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.NOME_CONSUMIDORColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NOME_CONSUMIDOR' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.NOME_CONSUMIDORColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property SEQ_ITEM() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.SEQ_ITEMColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SEQ_ITEM' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.SEQ_ITEMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CODIGO() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.CODIGOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CODIGO' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.CODIGOColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DESCRICAO() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.DESCRICAOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DESCRICAO' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.DESCRICAOColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QTDE() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.QTDEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QTDE' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.QTDEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property UNIDADE() As String
            Get
                Try
                    Return CType(Me(Me.tableGDFE_CupomSAT.UNIDADEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UNIDADE' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGDFE_CupomSAT.UNIDADEColumn) = value
            End Set
        End Property

    End Class

End Class

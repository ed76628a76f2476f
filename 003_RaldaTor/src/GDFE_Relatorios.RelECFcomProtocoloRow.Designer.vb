Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_RelArqAuditoriaECFRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImpostoAnterior() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.ImpostoAnteriorColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImpostoAnterior' in table 'GDFE_RelArqAuditoriaECF' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.ImpostoAnteriorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMovimento() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelArqAuditoriaECF.DataMovimentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataMovimento' in table 'GDFE_RelArqAuditoriaECF' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelArqAuditoriaECF.DataMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsModeloNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.ModeloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetModeloNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.ModeloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNroFabricacaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.NroFabricacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNroFabricacaoNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.NroFabricacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeqRecepcaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.SeqRecepcaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeqRecepcaoNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.SeqRecepcaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProdutoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.ProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProdutoNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.ProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoProdutoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.DescricaoProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoProdutoNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.DescricaoProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConteudoAnteriorNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.ConteudoAnteriorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConteudoAnteriorNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.ConteudoAnteriorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConteudoAtualNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.ConteudoAtualColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConteudoAtualNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.ConteudoAtualColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataHoraAlteracaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.DataHoraAlteracaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataHoraAlteracaoNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.DataHoraAlteracaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUsuarioAlteracaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.UsuarioAlteracaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUsuarioAlteracaoNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.UsuarioAlteracaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConteudoCadastroNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.ConteudoCadastroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConteudoCadastroNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.ConteudoCadastroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorItemNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.ValorItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorItemNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.ValorItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdentificacaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.IdentificacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdentificacaoNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.IdentificacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImpostoAtualNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.ImpostoAtualColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImpostoAtualNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.ImpostoAtualColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImpostoAnteriorNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.ImpostoAnteriorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImpostoAnteriorNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.ImpostoAnteriorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataMovimentoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelArqAuditoriaECF.DataMovimentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataMovimentoNull()
            Me(Me.tableGDFE_RelArqAuditoriaECF.DataMovimentoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_CuponsComCPFRow
        Inherits Global.System.Data.DataRow
        
        Private tableGDFE_CuponsComCPF As GDFE_CuponsComCPFDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGDFE_CuponsComCPF = CType(Me.Table,GDFE_CuponsComCPFDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COO() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CuponsComCPF.COOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COO' in table 'GDFE_CuponsComCPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CuponsComCPF.COOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorLiq() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CuponsComCPF.ValorLiqColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorLiq' in table 'GDFE_CuponsComCPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CuponsComCPF.ValorLiqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CPF() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CuponsComCPF.CPFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CPF' in table 'GDFE_CuponsComCPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CuponsComCPF.CPFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nome() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CuponsComCPF.NomeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nome' in table 'GDFE_CuponsComCPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CuponsComCPF.NomeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NroFabricacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CuponsComCPF.NroFabricacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NroFabricacao' in table 'GDFE_CuponsComCPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CuponsComCPF.NroFabricacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMovimento() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CuponsComCPF.DataMovimentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataMovimento' in table 'GDFE_CuponsComCPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CuponsComCPF.DataMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CuponsComCPF.COOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOONull()
            Me(Me.tableGDFE_CuponsComCPF.COOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorLiqNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CuponsComCPF.ValorLiqColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorLiqNull()
            Me(Me.tableGDFE_CuponsComCPF.ValorLiqColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCPFNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CuponsComCPF.CPFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCPFNull()
            Me(Me.tableGDFE_CuponsComCPF.CPFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CuponsComCPF.NomeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomeNull()
            Me(Me.tableGDFE_CuponsComCPF.NomeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNroFabricacaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CuponsComCPF.NroFabricacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNroFabricacaoNull()
            Me(Me.tableGDFE_CuponsComCPF.NroFabricacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataMovimentoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CuponsComCPF.DataMovimentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataMovimentoNull()
            Me(Me.tableGDFE_CuponsComCPF.DataMovimentoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class GDFE_RelECFcomProtocoloRow
        Inherits Global.System.Data.DataRow
        
        Private tableGDFE_RelECFcomProtocolo As GDFE_RelECFcomProtocoloDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGDFE_RelECFcomProtocolo = CType(Me.Table,GDFE_RelECFcomProtocoloDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Modelo() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelECFcomProtocolo.ModeloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Modelo' in table 'GDFE_RelECFcomProtocolo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelECFcomProtocolo.ModeloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMovimento() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelECFcomProtocolo.DataMovimentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataMovimento' in table 'GDFE_RelECFcomProtocolo' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelECFcomProtocolo.DataMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMovimentoAte() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelECFcomProtocolo.DataMovimentoAteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataMovimentoAte' in table 'GDFE_RelECFcomProtocolo' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelECFcomProtocolo.DataMovimentoAteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraRecepcao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelECFcomProtocolo.DataHoraRecepcaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraRecepcao' in table 'GDFE_RelECFcomProtocolo' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelECFcomProtocolo.DataHoraRecepcaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NroFabricacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelECFcomProtocolo.NroFabricacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NroFabricacao' in table 'GDFE_RelECFcomProtocolo' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelECFcomProtocolo.NroFabricacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeqRecepcao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelECFcomProtocolo.SeqRecepcaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeqRecepcao' in table 'GDFE_RelECFcomProtocolo' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelECFcomProtocolo.SeqRecepcaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtdeRegistros() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelECFcomProtocolo.QtdeRegistrosColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QtdeRegistros' in table 'GDFE_RelECFcomProtocolo' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelECFcomProtocolo.QtdeRegistrosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProtocoloSefaz() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelECFcomProtocolo.ProtocoloSefazColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProtocoloSefaz' in table 'GDFE_RelECFcomProtocolo' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelECFcomProtocolo.ProtocoloSefazColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraProcessamentoSefaz() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelECFcomProtocolo.DataHoraProcessamentoSefazColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraProcessamentoSefaz' in table 'GDFE_RelECFcomProto"& _ 
                            "colo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelECFcomProtocolo.DataHoraProcessamentoSefazColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtdeCupomProcesadoSefaz() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelECFcomProtocolo.QtdeCupomProcesadoSefazColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QtdeCupomProcesadoSefaz' in table 'GDFE_RelECFcomProtocolo"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelECFcomProtocolo.QtdeCupomProcesadoSefazColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UltimaMensagemSefaz() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelECFcomProtocolo.UltimaMensagemSefazColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UltimaMensagemSefaz' in table 'GDFE_RelECFcomProtocolo' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelECFcomProtocolo.UltimaMensagemSefazColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomeArquivo() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_RelECFcomProtocolo.NomeArquivoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NomeArquivo' in table 'GDFE_RelECFcomProtocolo' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_RelECFcomProtocolo.NomeArquivoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsModeloNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelECFcomProtocolo.ModeloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetModeloNull()
            Me(Me.tableGDFE_RelECFcomProtocolo.ModeloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataMovimentoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelECFcomProtocolo.DataMovimentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataMovimentoNull()
            Me(Me.tableGDFE_RelECFcomProtocolo.DataMovimentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataMovimentoAteNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelECFcomProtocolo.DataMovimentoAteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataMovimentoAteNull()
            Me(Me.tableGDFE_RelECFcomProtocolo.DataMovimentoAteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataHoraRecepcaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelECFcomProtocolo.DataHoraRecepcaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataHoraRecepcaoNull()
            Me(Me.tableGDFE_RelECFcomProtocolo.DataHoraRecepcaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNroFabricacaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelECFcomProtocolo.NroFabricacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNroFabricacaoNull()
            Me(Me.tableGDFE_RelECFcomProtocolo.NroFabricacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeqRecepcaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelECFcomProtocolo.SeqRecepcaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeqRecepcaoNull()
            Me(Me.tableGDFE_RelECFcomProtocolo.SeqRecepcaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtdeRegistrosNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelECFcomProtocolo.QtdeRegistrosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtdeRegistrosNull()
            Me(Me.tableGDFE_RelECFcomProtocolo.QtdeRegistrosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProtocoloSefazNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_RelECFcomProtocolo.ProtocoloSefazColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProtocoloSefazNull()
            Me(Me.tableGDFE_RelECFcomProtocolo.ProtocoloSefazColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class

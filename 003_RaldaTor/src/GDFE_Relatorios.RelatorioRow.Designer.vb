Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_relatorioRow
        Inherits Global.System.Data.DataRow
        
        Private tableGDFE_relatorio As GDFE_relatorioDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d10() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd10' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d11() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd11' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d12() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd12' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d13() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd13' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d14() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd14' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d15() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd15' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d16() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd16' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d17() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd17' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d18() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd18' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d19() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd19' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d20() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd20' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d21() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd21' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d22() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd22' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d23() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd23' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d24() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd24' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d25() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd25' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d26() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd26' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d27() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd27' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d28() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd28' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d29() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd29' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d30() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd30' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d31() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd31' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property data() As Date
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.dataColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'data' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.dataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NroFabricacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.NroFabricacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NroFabricacao' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.NroFabricacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obs() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.obsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obs' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.obsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property codigoacesso() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.codigoacessoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'codigoacesso' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.codigoacessoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property email() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.emailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'email' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.emailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fone() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.foneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fone' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.foneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property contato() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.contatoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'contato' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.contatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ECF() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.ECFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ECF' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.ECFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NFVC() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.NFVCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NFVC' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.NFVCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ContaDebito() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.ContaDebitoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ContaDebito' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.ContaDebitoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ContaCredito() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.ContaCreditoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ContaCredito' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.ContaCreditoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PastaRFDCli() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.PastaRFDCliColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PastaRFDCli' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.PastaRFDCliColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Notificacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.NotificacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Notificacao' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.NotificacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Status() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.StatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.StatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property modelo() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.modeloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'modelo' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.modeloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMovimento() As Date
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.DataMovimentoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataMovimento' in table 'GDFE_relatorio' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.DataMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMovimentoAte() As Date
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.DataMovimentoAteColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataMovimentoAte' in table 'GDFE_relatorio' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.DataMovimentoAteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeqRecepcao() As Byte
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.SeqRecepcaoColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeqRecepcao' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.SeqRecepcaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraRecepcao() As Date
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.DataHoraRecepcaoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraRecepcao' in table 'GDFE_relatorio' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.DataHoraRecepcaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Microcomputador() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.MicrocomputadorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Microcomputador' in table 'GDFE_relatorio' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.MicrocomputadorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomeArquivo() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.NomeArquivoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NomeArquivo' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.NomeArquivoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtdeRegistros() As Short
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.QtdeRegistrosColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QtdeRegistros' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.QtdeRegistrosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraGeracao() As Date
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.DataHoraGeracaoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraGeracao' in table 'GDFE_relatorio' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.DataHoraGeracaoColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

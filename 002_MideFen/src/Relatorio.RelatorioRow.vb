' Gives typed access to the columns of one row in the relatorio table of the Relatorio DataSet,
' with one property per column and all values kept in the underlying DataRow. Every getter reads
' the row's current value through the DataRow indexer, using the column object held by the row's
' tablerelatorio member. It converts that value with CType inside a Try and turns any
' InvalidCastException into a StrongTypingException that names the column and keeps the original
' as InnerException. Every setter writes straight back through the same indexer, so DataRow's
' conversion, events and row-state tracking apply. Option Strict Off allows the narrowing CType
' conversions from Object to follow VB's runtime conversion rules.
Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class relatorioRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The attribute marks the accessor as non-user code, so a debugger with Just My Code steps
        ''' over it and exceptions surface at the calling line. Every property below carries the
        ''' same attribute.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d27() As String
            Get
                ' Only InvalidCastException is caught. Other exceptions from the indexer, such as
                ' DeletedRowInaccessibleException when reading a deleted row, pass through
                ' unwrapped.
                Try 
                    ' A stored string such as "A1" comes back unchanged. A DBNull value cannot be
                    ' converted to String, so CType throws InvalidCastException and control moves
                    ' to the Catch.
                    Return CType(Me(Me.tablerelatorio.d27Column),String)
                Catch e As Global.System.InvalidCastException
                    ' Any InvalidCastException lands here, not only one caused by DBNull. Keeping
                    ' it as the inner exception preserves the real conversion error behind the
                    ' fixed message text.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd27' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                ' The indexer converts the value to the column's DataType and raises the table's
                ' ColumnChanging and ColumnChanged events. It moves an Unchanged row to Modified,
                ' while Added and Detached rows keep their state. Inside BeginEdit the value stays
                ' proposed until EndEdit.
                Me(Me.tablerelatorio.d27Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The message text names the column with a string literal that is separate from the
        ''' DataColumn used for the lookup. Renaming the column changes the lookup but not this
        ''' text.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d28() As String
            Get
                Try 
                    ' Under VB conversion rules a non-string stored value is turned into text
                    ' rather than rejected. For example, a boxed Integer 7 would be returned as
                    ' "7".
                    Return CType(Me(Me.tablerelatorio.d28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd28' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                ' The string goes in as given, with no trimming or validation here. Only rules on
                ' the column itself, such as MaxLength, can reject it; in that case the indexer
                ' throws ArgumentException.
                Me(Me.tablerelatorio.d28Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' d27 through d31 share one pattern and differ only in the column object and message
        ''' literal. A change to how one of them reads or writes belongs in all five.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d29() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd29' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d29Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reading d30 from a row where it holds DBNull always throws. Where DBNull is an expected
        ''' state, test the row with IsNull on the column before reading.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d30() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd30' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d30Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' An empty string and DBNull are different states. "" reads back as "", while DBNull makes
        ''' this getter throw StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d31() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd31' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d31Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' This reads as Date. A stored DateTime is unboxed directly, while a stored string is
        ''' parsed with the current culture under VB rules. The same text can therefore give
        ''' different results under different regional settings.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property data() As Date
            Get
                Try 
                    ' Text that cannot be parsed as a date also raises InvalidCastException here.
                    ' It therefore reaches the caller as the same StrongTypingException as a
                    ' DBNull value.
                    Return CType(Me(Me.tablerelatorio.dataColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'data' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                ' A Date cannot hold Nothing, so assigning Nothing to this property in VB stores
                ' Date.MinValue, not DBNull.
                Me(Me.tablerelatorio.dataColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The value is read as text, so leading zeros or other characters in the stored string
        ''' come back exactly as stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NroFabricacao() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.NroFabricacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NroFabricacao' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.NroFabricacaoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' obs, obs1 and obs2 are separate text columns, and writing one never touches the others.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obs() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.obsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obs' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.obsColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The value is held in the row as plain text and is returned exactly as stored. Neither
        ''' accessor transforms or masks it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property codigoacesso() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.codigoacessoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'codigoacesso' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.codigoacessoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' No format check happens here, so any string the column accepts is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property email() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.emailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'email' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.emailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The value is kept as text, so spaces, dashes or parentheses are stored and returned
        ''' unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fone() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.foneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fone' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.foneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property contato() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.contatoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'contato' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.contatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ECF() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.ECFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ECF' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.ECFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NFVC() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.NFVCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NFVC' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.NFVCColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' ContaDebito and ContaCredito are independent text columns. Nothing in these accessors
        ''' relates one value to the other.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ContaDebito() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.ContaDebitoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ContaDebito' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.ContaDebitoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ContaCredito() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.ContaCreditoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ContaCredito' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.ContaCreditoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PastaRFDCli() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.PastaRFDCliColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PastaRFDCli' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.PastaRFDCliColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Notificacao() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.NotificacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Notificacao' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.NotificacaoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Status is plain text, and no set of allowed values is checked in either accessor. Any
        ''' string the column accepts is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Status() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.StatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.StatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property modelo() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.modeloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'modelo' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.modeloColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMovimento and DataMovimentoAte are written by separate setters. Nothing here checks
        ''' that DataMovimentoAte is not earlier than DataMovimento.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMovimento() As Date
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.DataMovimentoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataMovimento' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.DataMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMovimentoAte() As Date
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.DataMovimentoAteColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataMovimentoAte' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.DataMovimentoAteColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The Byte type limits this property to 0 through 255.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeqRecepcao() As Byte
            Get
                Try 
                    ' A wider stored number is narrowed by CType. A Double 2.5 rounds to even and
                    ' gives 2, while 300 throws OverflowException. Because that exception is not
                    ' an InvalidCastException, it leaves unwrapped.
                    Return CType(Me(Me.tablerelatorio.SeqRecepcaoColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeqRecepcao' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                ' The parameter is a Byte, so every value written through this setter is already
                ' within 0 through 255.
                Me(Me.tablerelatorio.SeqRecepcaoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The value holds a full Date including time of day. The column's DateTimeMode governs how
        ''' its Kind is treated when the DataSet is serialized.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraRecepcao() As Date
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.DataHoraRecepcaoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraRecepcao' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.DataHoraRecepcaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Microcomputador() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.MicrocomputadorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Microcomputador' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.MicrocomputadorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomeArquivo() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.NomeArquivoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NomeArquivo' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.NomeArquivoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The Short type limits this count to -32768 through 32767.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtdeRegistros() As Short
            Get
                Try 
                    ' A stored Integer 42 comes back as 42. A stored 40000 cannot fit, so it
                    ' throws OverflowException, which bypasses the InvalidCastException handler.
                    Return CType(Me(Me.tablerelatorio.QtdeRegistrosColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QtdeRegistros' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                ' Counts written through this setter can never exceed 32767.
                Me(Me.tablerelatorio.QtdeRegistrosColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' This column is independent of DataHoraRecepcao, and no ordering between the two dates is
        ''' enforced.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraGeracao() As Date
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.DataHoraGeracaoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraGeracao' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.DataHoraGeracaoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The value is stored as text, and neither accessor checks that the path exists or is well
        ''' formed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaminhoGeracao() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.CaminhoGeracaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CaminhoGeracao' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.CaminhoGeracaoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property name and its column member contain the non-ASCII letters ç and ã. Callers
        ''' must spell them exactly, and the source encoding must preserve them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UsuarioGeração() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.UsuarioGeraçãoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UsuarioGeração' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.UsuarioGeraçãoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obs1() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.obs1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obs1' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.obs1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obs2() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.obs2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obs2' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.obs2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal keeps base-10 values exact: 0.1 plus 0.2 gives exactly 0.3, which Double does
        ''' not guarantee.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor() As Decimal
            Get
                Try 
                    ' A stored Double 1.5 converts to 1.5D. A value outside Decimal's range, or
                    ' NaN, throws OverflowException, which passes through unwrapped.
                    Return CType(Me(Me.tablerelatorio.valorColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                ' The Decimal is boxed into the row. If the column's DataType is narrower, the
                ' indexer's conversion decides whether the value fits.
                Me(Me.tablerelatorio.valorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.valor2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor2' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.valor2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.valor3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor3' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.valor3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.valor4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor4' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.valor4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valuni() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.valuniColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valuni' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.valuniColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' qtde is Decimal rather than an integer type, so a fractional amount such as 2.5 is kept
        ''' exactly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qtde() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.qtdeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qtde' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.qtdeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qtde2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.qtde2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qtde2' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.qtde2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' GTInicial reads as String while GTFinal reads as Decimal. Any arithmetic or comparison
        ''' between them needs an explicit conversion of GTInicial first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GTInicial() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.GTInicialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GTInicial' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.GTInicialColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike GTInicial, this getter converts to Decimal, so text stored in this column is
        ''' parsed under VB rules and can fail into the Catch.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GTFinal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.GTFinalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GTFinal' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.GTFinalColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Inicial and Final are both text, so comparing them with &lt; orders them as strings.
        ''' Even if they hold digits, "10" sorts before "9".
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Inicial() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.InicialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Inicial' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.InicialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Final() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.FinalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Final' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.FinalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.valor5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor5' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.valor5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor6() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.valor6Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor6' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.valor6Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' valor through valor8 each read and write only their own column. No property in this
        ''' class is computed from another.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor7() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.valor7Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor7' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.valor7Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' As the last Decimal column, valor8 follows the same rule: DBNull always makes the getter
        ''' throw. Test the column with the row's IsNull before reading when it may be empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor8() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.valor8Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor8' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                ' The Decimal parameter cannot carry DBNull. Clearing this column back to DBNull
                ' means writing DBNull.Value through the row indexer directly.
                Me(Me.tablerelatorio.valor8Column) = value
            End Set
        End Property
        
    End Class
    
End Class

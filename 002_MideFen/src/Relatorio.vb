Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DivergenciasNCMRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' DebuggerNonUserCode makes the debugger treat this accessor as external code. With Just
        ''' My Code enabled, a StrongTypingException thrown here is reported at the calling line
        ''' rather than inside the getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaixaEntrada() As String
            Get
                ' The indexer returns the Default version of the cell. That is the proposed value
                ' while the row is inside BeginEdit, and the current value otherwise.
                Try 
                    ' Only InvalidCastException is translated. Any other exception raised by the
                    ' indexer reaches the caller unchanged.
                    Return CType(Me(Me.tableDivergenciasNCM.CaixaEntradaColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' This catch is how an empty cell surfaces. The indexer returns DBNull.Value,
                    ' and casting that to String raises InvalidCastException, which is rethrown as
                    ' StrongTypingException with the original as the inner exception. Call
                    ' IsCaixaEntradaNull first whenever the cell may be empty. The message says
                    ' DBNull for any cast failure caught here, whatever the stored value was.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CaixaEntrada' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                ' The write goes through the DataRow indexer, so the column's own rules apply:
                ' data type, MaxLength, AllowDBNull and ReadOnly. The table's ColumnChanging and
                ' ColumnChanged events are also raised for this assignment.
                Me(Me.tableDivergenciasNCM.CaixaEntradaColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' CNPJCPFEmitente follows the CaixaEntrada contract. Because it is held as text, a value
        ''' with leading zeros is read back exactly as it was written.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CNPJCPFEmitente() As String
            Get
                Try 
                    ' On a deleted row the indexer throws DeletedRowInaccessibleException. The
                    ' catch does not handle it, so the caller receives it as is.
                    Return CType(Me(Me.tableDivergenciasNCM.CNPJCPFEmitenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNPJCPFEmitente' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasNCM.CNPJCPFEmitenteColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' RazaoSocial has the same contract. An empty string stored here is a value, so
        ''' IsRazaoSocialNull returns False and the getter returns the empty string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RazaoSocial() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasNCM.RazaoSocialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RazaoSocial' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                ' A write to a row that is already in the table and not inside BeginEdit is
                ' applied at once. An Unchanged row becomes Modified, and an Added row stays
                ' Added.
                Me(Me.tableDivergenciasNCM.RazaoSocialColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serie has the same contract as CaixaEntrada, so call IsSerieNull before reading it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Serie() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasNCM.SerieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Serie' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasNCM.SerieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Numero() As String
            Get
                Try 
                    ' Serie and Numero are also returned as String. Ordering invoices by them
                    ' compares characters, so a number with fewer digits can sort after a longer
                    ' one when their first characters differ.
                    Return CType(Me(Me.tableDivergenciasNCM.NumeroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Numero' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                ' Numero is stored exactly as assigned. Nothing here trims or pads it, so values
                ' with and without leading zeros are different strings.
                Me(Me.tableDivergenciasNCM.NumeroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataEmissao() As String
            Get
                Try 
                    ' The value is handed back as String. Sorting or comparing rows by this
                    ' property orders text, not dates.
                    Return CType(Me(Me.tableDivergenciasNCM.DataEmissaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataEmissao' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                ' No date parsing or format check runs on this write, so any text the column
                ' accepts is stored.
                Me(Me.tableDivergenciasNCM.DataEmissaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NCMNota() As String
            Get
                Try 
                    ' NCMNota is read the same way as the other columns. A row whose NCMNota cell
                    ' is DBNull throws here, so report code comparing it with other values must
                    ' test IsNCMNotaNull first.
                    Return CType(Me(Me.tableDivergenciasNCM.NCMNotaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NCMNota' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasNCM.NCMNotaColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Atividade has the same contract, with IsAtividadeNull and SetAtividadeNull as its null
        ''' pair.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Atividade() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasNCM.AtividadeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Atividade' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasNCM.AtividadeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' EANTrib is text, so a code made of digits keeps its leading zeros and its full length,
        ''' which a numeric type would not preserve.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EANTrib() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasNCM.EANTribColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EANTrib' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasNCM.EANTribColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' NSerieSAT and CodigoProdutoCadastro use the same getter and setter pattern. To test
        ''' either for DBNull without an exception, call IsNull with its Column object from the
        ''' table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NSerieSAT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasNCM.NSerieSATColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NSerieSAT' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasNCM.NSerieSATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodigoProdutoCadastro() As String
            Get
                Try 
                    Return CType(Me(Me.tableDivergenciasNCM.CodigoProdutoCadastroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoProdutoCadastro' in table 'DivergenciasNCM' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDivergenciasNCM.CodigoProdutoCadastroColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsNull checks the Default version of the cell, the same version the typed getters read.
        ''' A True result means the getter for that column would throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProdutoNull() As Boolean
            ' Use this check before reading the column through a typed accessor. A DBNull cell
            ' cannot be cast to the accessor's type, and that cast failure is what the getters
            ' report.
            Return Me.IsNull(Me.tableDivergenciasNCM.ProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProdutoNull()
            ' Convert.DBNull is DBNull.Value. After this call, any typed read of the column fails
            ' until a value is written again. If the column is declared with AllowDBNull set to
            ' False, the assignment itself is rejected.
            Me(Me.tableDivergenciasNCM.ProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoNull() As Boolean
            ' Descricao and Produto use the same pattern. IsNull reports DBNull cells, and the
            ' matching Set helper writes DBNull.Value into them.
            Return Me.IsNull(Me.tableDivergenciasNCM.DescricaoColumn)
        End Function
        
        ''' <summary>
        ''' Writing DBNull is a change like any other write. The cleared cell joins the row's
        ''' pending changes, and the row state moves as it would for a new value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoNull()
            Me(Me.tableDivergenciasNCM.DescricaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNCMCadastroNull() As Boolean
            ' NCMCadastro can be tested and cleared through this pair of helpers. The same null
            ' rule applies to any typed read of the column.
            Return Me.IsNull(Me.tableDivergenciasNCM.NCMCadastroColumn)
        End Function
        
        ''' <summary>
        ''' For a row that was Unchanged, a later RejectChanges undoes this clear and restores the
        ''' earlier NCMCadastro value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNCMCadastroNull()
            Me(Me.tableDivergenciasNCM.NCMCadastroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCaixaEntradaNull() As Boolean
            ' CaixaEntrada and the other columns that have a typed property use this pair the same
            ' way. Test first, then read, since the getter throws on an empty cell.
            Return Me.IsNull(Me.tableDivergenciasNCM.CaixaEntradaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCaixaEntradaNull()
            ' Clearing the cell here is exactly what makes the CaixaEntrada getter throw
            ' afterwards. Code that writes Nothing-like placeholders instead of calling this
            ' leaves IsCaixaEntradaNull returning False.
            Me(Me.tableDivergenciasNCM.CaixaEntradaColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' IsCNPJCPFEmitenteNull guards the getter and SetCNPJCPFEmitenteNull clears the cell. Each
        ''' pair below has the same shape for its own column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNPJCPFEmitenteNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasNCM.CNPJCPFEmitenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNPJCPFEmitenteNull()
            Me(Me.tableDivergenciasNCM.CNPJCPFEmitenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Testing first avoids using the exception as a null check. The helper returns a Boolean,
        ''' and nothing is thrown or caught.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRazaoSocialNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasNCM.RazaoSocialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRazaoSocialNull()
            Me(Me.tableDivergenciasNCM.RazaoSocialColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Each Is helper only reads. It changes neither the cell nor the row state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSerieNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasNCM.SerieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSerieNull()
            Me(Me.tableDivergenciasNCM.SerieColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' IsNumeroNull returns False for an empty string, and the getter then returns that empty
        ''' string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasNCM.NumeroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroNull()
            Me(Me.tableDivergenciasNCM.NumeroColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' IsDataEmissaoNull tells a missing date apart from any stored text, including an empty
        ''' string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataEmissaoNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasNCM.DataEmissaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataEmissaoNull()
            Me(Me.tableDivergenciasNCM.DataEmissaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNCMNotaNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasNCM.NCMNotaColumn)
        End Function
        
        ''' <summary>
        ''' Inside BeginEdit, SetNCMNotaNull only changes the proposed value, and CancelEdit brings
        ''' back the previous NCMNota.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNCMNotaNull()
            Me(Me.tableDivergenciasNCM.NCMNotaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAtividadeNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasNCM.AtividadeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAtividadeNull()
            Me(Me.tableDivergenciasNCM.AtividadeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEANTribNull() As Boolean
            Return Me.IsNull(Me.tableDivergenciasNCM.EANTribColumn)
        End Function
        
        ''' <summary>
        ''' On a deleted row the indexer cannot write, so SetEANTribNull throws there, as every
        ''' setter here does.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEANTribNull()
            Me(Me.tableDivergenciasNCM.EANTribColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class relatorioRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Rows are meant to be built by the owning table, which supplies the DataRowBuilder
            ' when it creates a new row. That is why this constructor is Friend and not Public.
            MyBase.New(rb)
            ' MyBase.New has already bound the row to its table, so this cast can only run after
            ' the base constructor. Caching the typed table here lets every accessor reach its
            ' column objects without casting Me.Table again. If the builder comes from a table of
            ' another type, the cast throws and no row is created.
            Me.tablerelatorio = CType(Me.Table,relatorioDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property estacao() As String
            Get
                Try 
                    ' Same contract as the other typed properties. An empty estacao cell throws
                    ' StrongTypingException, so test the row with IsNull against the table's
                    ' estacaoColumn before reading it.
                    Return CType(Me(Me.tablerelatorio.estacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The message names the column and table written into this text. It always
                    ' says DBNull, whatever value failed the cast.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'estacao' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning through the indexer applies the estacao column's schema rules and
                ' raises the table's column change events, exactly as for the named columns above.
                Me(Me.tablerelatorio.estacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Identificacao() As String
            Get
                Try 
                    ' Identificacao and Nome share the rule. Both getters throw on DBNull and must
                    ' be guarded by an IsNull check when the source may leave them empty.
                    Return CType(Me(Me.tablerelatorio.IdentificacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Identificacao' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.IdentificacaoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nome returns the stored string exactly. Any trimming or case change has to be done by
        ''' the caller.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nome() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.NomeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nome' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.NomeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d1() As String
            Get
                Try 
                    ' d1 follows the same rule. Reading an empty cell throws
                    ' StrongTypingException, so test the row with IsNull against the table's
                    ' d1Column first. The properties d2 through d26 behave identically, each
                    ' against its own column.
                    Return CType(Me(Me.tablerelatorio.d1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd1' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                ' Each of the twenty-six text columns is written through the DataRow indexer. A
                ' value that breaks the column's schema fails at this line, not later when the row
                ' is added or saved.
                Me(Me.tablerelatorio.d1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' d2 reads and writes its own column just as d1 does. Nothing ties the values of the d
        ''' columns to each other.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d2() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd2' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                ' Inside BeginEdit this write stays proposed until EndEdit, and CancelEdit
                ' discards it. Outside an edit it applies immediately.
                Me(Me.tablerelatorio.d2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d3() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd3' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d4() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd4' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d4Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' An empty string stored in d5 is a value. IsNull against d5Column returns False, and the
        ''' getter returns the empty string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d5() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd5' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d6() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd6' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d7() As String
            Get
                Try 
                    ' On a deleted row the indexer throws DeletedRowInaccessibleException, which
                    ' passes through the catch unchanged.
                    Return CType(Me(Me.tablerelatorio.d7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd7' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d8() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd8' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d9() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd9' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d9Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Every d column is String, so numbers stored in them sort as text. For example, 10 sorts
        ''' before 9 because the first characters compared are 1 and 9.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d10() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd10' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d11() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd11' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d12() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd12' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                ' After this write an Unchanged row becomes Modified, while an Added row stays
                ' Added until AcceptChanges.
                Me(Me.tablerelatorio.d12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d13() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd13' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d14() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd14' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d14Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' d15 holds text. Nothing here checks its length or format beyond the column's own schema.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d15() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd15' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d16() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd16' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d17() As String
            Get
                Try 
                    ' While the row is inside BeginEdit, this read returns the proposed value, not
                    ' the last committed one.
                    Return CType(Me(Me.tablerelatorio.d17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd17' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d18() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd18' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d19() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd19' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d20() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd20' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                ' If a ColumnChanging handler throws, the assignment stops and the exception
                ' reaches whoever called this setter.
                Me(Me.tablerelatorio.d20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d21() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd21' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d22() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd22' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d23() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd23' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d24() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd24' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d25() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd25' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d25Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' d26 is the last numbered property. Like the rest, its getter throws on DBNull and its
        ''' setter writes through the row indexer.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d26() As String
            Get
                Try 
                    Return CType(Me(Me.tablerelatorio.d26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd26' in table 'relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerelatorio.d26Column) = value
            End Set
        End Property
        
    End Class
    
End Class

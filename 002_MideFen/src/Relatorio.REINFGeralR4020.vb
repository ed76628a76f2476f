Option Strict Off
Option Explicit On

' The table that R4020Funcoes fills for the R-4020 general report, in the style of REINFGeralR2010.
Partial Public Class Relatorio
    
    ''' <summary>
    ''' A typed DataTable whose eighteen columns are built in InitClass. The first seven columns are
    ''' String, and the eleven from vlrBruto onward are Decimal. The two overrides below make the
    ''' table produce REINFGeralR4020Row objects, and those rows reach their cells through this
    ''' table's Column properties.
    ''' </summary>
    Public Class REINFGeralR4020DataTable
        Inherits Global.System.Data.TypedTableBase(Of REINFGeralR4020Row)
        
        ''' <summary>
        ''' Each column field stays Nothing until the constructor runs InitClass. Every Column
        ''' property and every row accessor therefore relies on construction having finished.
        ''' </summary>
        Private columnID As Global.System.Data.DataColumn
        
        Private columnnrInscEstab As Global.System.Data.DataColumn
        
        Private columnNomeCaixaEntrada As Global.System.Data.DataColumn
        
        Private columncnpjBenef As Global.System.Data.DataColumn
        
        Private columnnmBenef As Global.System.Data.DataColumn
        
        Private columnnatRend As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' dtFG is created as a String column, so sorting or filtering on it compares text, not
        ''' dates.
        ''' </summary>
        Private columndtFG As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' vlrBruto and the ten retencoes_ fields after it are created as Decimal columns. The
        ''' retention fields come in pairs, a base followed by its value, for IR, Agreg, CSLL,
        ''' Cofins and PP.
        ''' </summary>
        Private columnvlrBruto As Global.System.Data.DataColumn
        
        Private columnretencoes_vlrBaseIR As Global.System.Data.DataColumn
        
        Private columnretencoes_vlrIR As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The Agreg pair sits between the IR and CSLL pairs. That order is the same in these
        ''' fields and in the Add calls in InitClass, and the Add calls fix the column ordinals.
        ''' </summary>
        Private columnretencoes_vlrBaseAgreg As Global.System.Data.DataColumn
        
        Private columnretencoes_vlrAgreg As Global.System.Data.DataColumn
        
        Private columnretencoes_vlrBaseCSLL As Global.System.Data.DataColumn
        
        Private columnretencoes_vlrCSLL As Global.System.Data.DataColumn
        
        Private columnretencoes_vlrBaseCofins As Global.System.Data.DataColumn
        
        Private columnretencoes_vlrCofins As Global.System.Data.DataColumn
        
        Private columnretencoes_vlrBasePP As Global.System.Data.DataColumn
        
        Private columnretencoes_vlrPP As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The order of steps matters. The table name is set first, and then InitClass builds the
        ''' schema between BeginInit and EndInit, so no row can exist before all eighteen columns
        ''' are in place.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' A containing DataSet finds this table by TableName. The same name becomes the
            ' element name when the table is written as XML.
            Me.TableName = "REINFGeralR4020"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Each Column property returns the DataColumn object created in InitClass. Row accessors
        ''' therefore index by that object and do no lookup by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        ''' <summary>
        ''' These fields are assigned only in InitClass, so after construction every Column property
        ''' keeps returning the same object.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nrInscEstabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnrInscEstab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NomeCaixaEntradaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomeCaixaEntrada
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cnpjBenefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncnpjBenef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nmBenefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnmBenef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property natRendColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnatRend
            End Get
        End Property
        
        ''' <summary>
        ''' Pass dtFGColumn to the row's IsNull before reading dtFG through the typed getter, which
        ''' throws on an empty cell.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dtFGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndtFG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vlrBrutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvlrBruto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property retencoes_vlrBaseIRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnretencoes_vlrBaseIR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property retencoes_vlrIRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnretencoes_vlrIR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property retencoes_vlrBaseAgregColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnretencoes_vlrBaseAgreg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property retencoes_vlrAgregColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnretencoes_vlrAgreg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property retencoes_vlrBaseCSLLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnretencoes_vlrBaseCSLL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property retencoes_vlrCSLLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnretencoes_vlrCSLL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property retencoes_vlrBaseCofinsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnretencoes_vlrBaseCofins
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property retencoes_vlrCofinsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnretencoes_vlrCofins
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property retencoes_vlrBasePPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnretencoes_vlrBasePP
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the last column added, which sits at ordinal 17.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property retencoes_vlrPPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnretencoes_vlrPP
            End Get
        End Property
        
        ''' <summary>
        ''' DataTable.NewRow calls this override with the builder for the new record. Rows made by
        ''' this table are therefore REINFGeralR4020Row instances, and their constructor can cast
        ''' Me.Table back to this class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New REINFGeralR4020Row(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base table which row class to use when it builds typed row arrays. It must
        ''' stay consistent with NewRowFromBuilder.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(REINFGeralR4020Row)
        End Function
        
        ''' <summary>
        ''' The columns are added in a fixed order, which gives them ordinals from ID at 0 to
        ''' retencoes_vlrPP at 17. No primary key is set, and AllowDBNull and DefaultValue keep
        ''' their defaults. Each cell of a new row therefore holds DBNull until it is assigned, and
        ''' duplicate rows are accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' The third argument, Nothing, gives the column no computed expression.
            ' MappingType.Element writes the value as a child element when the table is saved as
            ' XML.
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnnrInscEstab = New Global.System.Data.DataColumn("nrInscEstab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnrInscEstab)
            Me.columnNomeCaixaEntrada = New Global.System.Data.DataColumn("NomeCaixaEntrada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomeCaixaEntrada)
            Me.columncnpjBenef = New Global.System.Data.DataColumn("cnpjBenef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncnpjBenef)
            Me.columnnmBenef = New Global.System.Data.DataColumn("nmBenef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnmBenef)
            Me.columnnatRend = New Global.System.Data.DataColumn("natRend", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnatRend)
            Me.columndtFG = New Global.System.Data.DataColumn("dtFG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndtFG)
            ' The columns from here on are Decimal. A Decimal cell that still holds DBNull makes
            ' the matching row getter throw rather than return zero.
            Me.columnvlrBruto = New Global.System.Data.DataColumn("vlrBruto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvlrBruto)
            Me.columnretencoes_vlrBaseIR = New Global.System.Data.DataColumn("retencoes_vlrBaseIR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnretencoes_vlrBaseIR)
            Me.columnretencoes_vlrIR = New Global.System.Data.DataColumn("retencoes_vlrIR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnretencoes_vlrIR)
            Me.columnretencoes_vlrBaseAgreg = New Global.System.Data.DataColumn("retencoes_vlrBaseAgreg", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnretencoes_vlrBaseAgreg)
            Me.columnretencoes_vlrAgreg = New Global.System.Data.DataColumn("retencoes_vlrAgreg", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnretencoes_vlrAgreg)
            Me.columnretencoes_vlrBaseCSLL = New Global.System.Data.DataColumn("retencoes_vlrBaseCSLL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnretencoes_vlrBaseCSLL)
            Me.columnretencoes_vlrCSLL = New Global.System.Data.DataColumn("retencoes_vlrCSLL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnretencoes_vlrCSLL)
            Me.columnretencoes_vlrBaseCofins = New Global.System.Data.DataColumn("retencoes_vlrBaseCofins", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnretencoes_vlrBaseCofins)
            Me.columnretencoes_vlrCofins = New Global.System.Data.DataColumn("retencoes_vlrCofins", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnretencoes_vlrCofins)
            Me.columnretencoes_vlrBasePP = New Global.System.Data.DataColumn("retencoes_vlrBasePP", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnretencoes_vlrBasePP)
            Me.columnretencoes_vlrPP = New Global.System.Data.DataColumn("retencoes_vlrPP", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnretencoes_vlrPP)
        End Sub
    End Class
    
    ''' <summary>
    ''' The row type for the table above, with one read-write property per column. To test a cell
    ''' for DBNull without an exception, call IsNull with the matching Column property of the table.
    ''' </summary>
    Public Class REINFGeralR4020Row
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' A typed reference to the owning table. It is set once in the constructor and gives every
        ''' property its DataColumn.
        ''' </summary>
        Private tableREINFGeralR4020 As REINFGeralR4020DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast runs after MyBase.New has bound the row to its table. A builder from a
            ' table of another type makes the cast throw, and no row is created.
            Me.tableREINFGeralR4020 = CType(Me.Table,REINFGeralR4020DataTable)
        End Sub
        
        ''' <summary>
        ''' ID is read as a String. A fresh row holds DBNull here until ID is assigned, so reading
        ''' it earlier raises StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As String
            Get
                ' CType from Object compiles to a Visual Basic runtime conversion, which raises
                ' InvalidCastException for DBNull.Value. The catch turns only that exception into
                ' StrongTypingException and keeps the cast failure as the inner exception.
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The message always says DBNull, whatever value failed the cast.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                ' The write goes through the DataRow indexer, so the column's type check applies
                ' and the table raises its ColumnChanging and ColumnChanged events.
                Me(Me.tableREINFGeralR4020.IDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' nrInscEstab follows the ID contract. Its getter, setter and exception message differ
        ''' from ID's only in the column they use.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nrInscEstab() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.nrInscEstabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nrInscEstab' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.nrInscEstabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomeCaixaEntrada() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.NomeCaixaEntradaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NomeCaixaEntrada' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.NomeCaixaEntradaColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' cnpjBenef is kept as text, so a value with leading zeros is read back exactly as it was
        ''' written.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cnpjBenef() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.cnpjBenefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cnpjBenef' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.cnpjBenefColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' nmBenef and natRend also follow the ID contract. An empty string is a value and not
        ''' DBNull, so IsNull returns False for it and the getter returns the empty string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nmBenef() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.nmBenefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nmBenef' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.nmBenefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property natRend() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.natRendColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'natRend' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.natRendColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' dtFG comes back as whatever string was stored. No date parsing happens here, so any
        ''' format check belongs to the code that fills the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dtFG() As String
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.dtFGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dtFG' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.dtFGColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' A DBNull cell fails the Decimal cast and throws; it is never read as 0. The setter takes
        ''' a Decimal and so cannot store DBNull. To clear the cell, assign DBNull.Value through the
        ''' row indexer with vlrBrutoColumn.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vlrBruto() As Decimal
            Get
                Try 
                    ' The indexer reads the Default version of the row. Inside BeginEdit that is
                    ' the proposed value, not the last committed one.
                    Return CType(Me(Me.tableREINFGeralR4020.vlrBrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vlrBruto' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning Nothing here stores 0, because Nothing becomes the Decimal default
                ' before the indexer runs. IsNull then returns False for the cell.
                Me(Me.tableREINFGeralR4020.vlrBrutoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The base and the value of each retention are separate cells. This class neither computes
        ''' one from the other nor checks that they agree.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property retencoes_vlrBaseIR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.retencoes_vlrBaseIRColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'retencoes_vlrBaseIR' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.retencoes_vlrBaseIRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property retencoes_vlrIR() As Decimal
            Get
                Try 
                    ' On a deleted row the indexer throws DeletedRowInaccessibleException. The
                    ' catch does not handle it, so it reaches the caller unchanged.
                    Return CType(Me(Me.tableREINFGeralR4020.retencoes_vlrIRColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'retencoes_vlrIR' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.retencoes_vlrIRColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The Agreg pair behaves like the IR pair: Decimal, and a StrongTypingException when the
        ''' cell is DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property retencoes_vlrBaseAgreg() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.retencoes_vlrBaseAgregColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'retencoes_vlrBaseAgreg' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.retencoes_vlrBaseAgregColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property retencoes_vlrAgreg() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.retencoes_vlrAgregColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'retencoes_vlrAgreg' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.retencoes_vlrAgregColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The CSLL pair has the same contract. A row filled with only some retentions still holds
        ''' DBNull in the others, and reading those cells throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property retencoes_vlrBaseCSLL() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.retencoes_vlrBaseCSLLColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'retencoes_vlrBaseCSLL' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.retencoes_vlrBaseCSLLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property retencoes_vlrCSLL() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.retencoes_vlrCSLLColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'retencoes_vlrCSLL' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.retencoes_vlrCSLLColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Before summing a retention across rows, test each cell with IsNull. A single DBNull cell
        ''' stops the loop with an exception.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property retencoes_vlrBaseCofins() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.retencoes_vlrBaseCofinsColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'retencoes_vlrBaseCofins' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.retencoes_vlrBaseCofinsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property retencoes_vlrCofins() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.retencoes_vlrCofinsColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'retencoes_vlrCofins' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.retencoes_vlrCofinsColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The PP pair holds the last two columns of the table, and its getters throw on DBNull
        ''' like every Decimal accessor here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property retencoes_vlrBasePP() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.retencoes_vlrBasePPColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'retencoes_vlrBasePP' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREINFGeralR4020.retencoes_vlrBasePPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property retencoes_vlrPP() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREINFGeralR4020.retencoes_vlrPPColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'retencoes_vlrPP' in table 'REINFGeralR4020' is DBNull.", e)
                End Try
            End Get
            Set
                ' As with every setter in this class, a write outside BeginEdit on a row already
                ' in the table takes effect at once, and an Unchanged row becomes Modified.
                Me(Me.tableREINFGeralR4020.retencoes_vlrPPColumn) = value
            End Set
        End Property
    End Class
End Class

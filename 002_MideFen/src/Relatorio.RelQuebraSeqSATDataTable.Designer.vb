Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DivergFatorConvxFatorXMLDataTable
        Inherits Global.System.Data.TypedTableBase(Of DivergFatorConvxFatorXMLRow)
        
        Public Event DivergFatorConvxFatorXMLRowDeleted As DivergFatorConvxFatorXMLRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDivergFatorConvxFatorXMLRow(ByVal row As DivergFatorConvxFatorXMLRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDivergFatorConvxFatorXMLRow( _
                    ByVal Numero As String,  _
                    ByVal DatadaEmissao As String,  _
                    ByVal Produto As String,  _
                    ByVal Descricao As String,  _
                    ByVal FarorEscrituracao As String,  _
                    ByVal FatorXML As String,  _
                    ByVal CodFornecedor As String,  _
                    ByVal Fornecedor As String) As DivergFatorConvxFatorXMLRow
            Dim rowDivergFatorConvxFatorXMLRow As DivergFatorConvxFatorXMLRow = CType(Me.NewRow,DivergFatorConvxFatorXMLRow)
            Dim columnValuesArray() As Object = New Object() {Numero, DatadaEmissao, Produto, Descricao, FarorEscrituracao, FatorXML, CodFornecedor, Fornecedor}
            rowDivergFatorConvxFatorXMLRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDivergFatorConvxFatorXMLRow)
            Return rowDivergFatorConvxFatorXMLRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DivergFatorConvxFatorXMLDataTable = CType(MyBase.Clone,DivergFatorConvxFatorXMLDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DivergFatorConvxFatorXMLDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNumero = MyBase.Columns("Numero")
            Me.columnDatadaEmissao = MyBase.Columns("DatadaEmissao")
            Me.columnProduto = MyBase.Columns("Produto")
            Me.columnDescricao = MyBase.Columns("Descricao")
            Me.columnFarorEscrituracao = MyBase.Columns("FarorEscrituracao")
            Me.columnFatorXML = MyBase.Columns("FatorXML")
            Me.columnCodFornecedor = MyBase.Columns("CodFornecedor")
            Me.columnFornecedor = MyBase.Columns("Fornecedor")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNumero = New Global.System.Data.DataColumn("Numero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumero)
            Me.columnDatadaEmissao = New Global.System.Data.DataColumn("DatadaEmissao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatadaEmissao)
            Me.columnProduto = New Global.System.Data.DataColumn("Produto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProduto)
            Me.columnDescricao = New Global.System.Data.DataColumn("Descricao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescricao)
            Me.columnFarorEscrituracao = New Global.System.Data.DataColumn("FarorEscrituracao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFarorEscrituracao)
            Me.columnFatorXML = New Global.System.Data.DataColumn("FatorXML", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatorXML)
            Me.columnCodFornecedor = New Global.System.Data.DataColumn("CodFornecedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodFornecedor)
            Me.columnFornecedor = New Global.System.Data.DataColumn("Fornecedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFornecedor)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDivergFatorConvxFatorXMLRow() As DivergFatorConvxFatorXMLRow
            Return CType(Me.NewRow,DivergFatorConvxFatorXMLRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DivergFatorConvxFatorXMLRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DivergFatorConvxFatorXMLRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DivergFatorConvxFatorXMLRowChangedEvent) Is Nothing) Then
                RaiseEvent DivergFatorConvxFatorXMLRowChanged(Me, New DivergFatorConvxFatorXMLRowChangeEvent(CType(e.Row,DivergFatorConvxFatorXMLRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DivergFatorConvxFatorXMLRowChangingEvent) Is Nothing) Then
                RaiseEvent DivergFatorConvxFatorXMLRowChanging(Me, New DivergFatorConvxFatorXMLRowChangeEvent(CType(e.Row,DivergFatorConvxFatorXMLRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DivergFatorConvxFatorXMLRowDeletedEvent) Is Nothing) Then
                RaiseEvent DivergFatorConvxFatorXMLRowDeleted(Me, New DivergFatorConvxFatorXMLRowChangeEvent(CType(e.Row,DivergFatorConvxFatorXMLRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DivergFatorConvxFatorXMLRowDeletingEvent) Is Nothing) Then
                RaiseEvent DivergFatorConvxFatorXMLRowDeleting(Me, New DivergFatorConvxFatorXMLRowChangeEvent(CType(e.Row,DivergFatorConvxFatorXMLRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDivergFatorConvxFatorXMLRow(ByVal row As DivergFatorConvxFatorXMLRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Relatorio = New Relatorio()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "DivergFatorConvxFatorXMLDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class RelQuebraSeqSATDataTable
        Inherits Global.System.Data.TypedTableBase(Of RelQuebraSeqSATRow)
        
        Private columnNSerieSAT As Global.System.Data.DataColumn
        
        Private columnDataEmissao As Global.System.Data.DataColumn
        
        Private columnUltimoCFeAnterior As Global.System.Data.DataColumn
        
        Private columnPrimeiroCFe As Global.System.Data.DataColumn
        
        Private columnFaixasAusentes As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RelQuebraSeqSAT"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NSerieSATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNSerieSAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataEmissaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataEmissao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UltimoCFeAnteriorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUltimoCFeAnterior
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrimeiroCFeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrimeiroCFe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FaixasAusentesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFaixasAusentes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RelQuebraSeqSATRow
            Get
                Return CType(Me.Rows(index),RelQuebraSeqSATRow)
            End Get
        End Property
        
        Public Event RelQuebraSeqSATRowChanging As RelQuebraSeqSATRowChangeEventHandler
        
        Public Event RelQuebraSeqSATRowChanged As RelQuebraSeqSATRowChangeEventHandler
        
        Public Event RelQuebraSeqSATRowDeleting As RelQuebraSeqSATRowChangeEventHandler
        
        Public Event RelQuebraSeqSATRowDeleted As RelQuebraSeqSATRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRelQuebraSeqSATRow(ByVal row As RelQuebraSeqSATRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRelQuebraSeqSATRow(ByVal NSerieSAT As String, ByVal DataEmissao As Date, ByVal UltimoCFeAnterior As String, ByVal PrimeiroCFe As String, ByVal FaixasAusentes As String) As RelQuebraSeqSATRow
            Dim rowRelQuebraSeqSATRow As RelQuebraSeqSATRow = CType(Me.NewRow,RelQuebraSeqSATRow)
            Dim columnValuesArray() As Object = New Object() {NSerieSAT, DataEmissao, UltimoCFeAnterior, PrimeiroCFe, FaixasAusentes}
            rowRelQuebraSeqSATRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRelQuebraSeqSATRow)
            Return rowRelQuebraSeqSATRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RelQuebraSeqSATDataTable = CType(MyBase.Clone,RelQuebraSeqSATDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RelQuebraSeqSATDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNSerieSAT = MyBase.Columns("NSerieSAT")
            Me.columnDataEmissao = MyBase.Columns("DataEmissao")
            Me.columnUltimoCFeAnterior = MyBase.Columns("UltimoCFeAnterior")
            Me.columnPrimeiroCFe = MyBase.Columns("PrimeiroCFe")
            Me.columnFaixasAusentes = MyBase.Columns("FaixasAusentes")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNSerieSAT = New Global.System.Data.DataColumn("NSerieSAT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNSerieSAT)
            Me.columnDataEmissao = New Global.System.Data.DataColumn("DataEmissao", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEmissao)
            Me.columnUltimoCFeAnterior = New Global.System.Data.DataColumn("UltimoCFeAnterior", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUltimoCFeAnterior)
            Me.columnPrimeiroCFe = New Global.System.Data.DataColumn("PrimeiroCFe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrimeiroCFe)
            Me.columnFaixasAusentes = New Global.System.Data.DataColumn("FaixasAusentes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFaixasAusentes)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRelQuebraSeqSATRow() As RelQuebraSeqSATRow
            Return CType(Me.NewRow,RelQuebraSeqSATRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RelQuebraSeqSATRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RelQuebraSeqSATRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RelQuebraSeqSATRowChangedEvent) Is Nothing) Then
                RaiseEvent RelQuebraSeqSATRowChanged(Me, New RelQuebraSeqSATRowChangeEvent(CType(e.Row,RelQuebraSeqSATRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RelQuebraSeqSATRowChangingEvent) Is Nothing) Then
                RaiseEvent RelQuebraSeqSATRowChanging(Me, New RelQuebraSeqSATRowChangeEvent(CType(e.Row,RelQuebraSeqSATRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RelQuebraSeqSATRowDeletedEvent) Is Nothing) Then
                RaiseEvent RelQuebraSeqSATRowDeleted(Me, New RelQuebraSeqSATRowChangeEvent(CType(e.Row,RelQuebraSeqSATRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RelQuebraSeqSATRowDeletingEvent) Is Nothing) Then
                RaiseEvent RelQuebraSeqSATRowDeleting(Me, New RelQuebraSeqSATRowChangeEvent(CType(e.Row,RelQuebraSeqSATRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRelQuebraSeqSATRow(ByVal row As RelQuebraSeqSATRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Relatorio = New Relatorio()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "RelQuebraSeqSATDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RelNFeRow
        Inherits Global.System.Data.DataRow
        
        Private tableRelNFe As RelNFeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRelNFe = CType(Me.Table,RelNFeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Serie() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.SerieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Serie' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.SerieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Numero() As String
            Get
                Try 
                    Return CType(Me(Me.tableRelNFe.NumeroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Numero' in table 'RelNFe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRelNFe.NumeroColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DivergenciasVeiculosUsadosDataTable
        Inherits Global.System.Data.TypedTableBase(Of DivergenciasVeiculosUsadosRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DiferencaBaseCofinsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDiferencaBaseCofins
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DiferencaValorCofinsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDiferencaValorCofins
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AliqCofinsCadastroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAliqCofinsCadastro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AliqPISCadastroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAliqPISCadastro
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DivergenciasVeiculosUsadosRow
            Get
                Return CType(Me.Rows(index),DivergenciasVeiculosUsadosRow)
            End Get
        End Property
        
        Public Event DivergenciasVeiculosUsadosRowChanging As DivergenciasVeiculosUsadosRowChangeEventHandler
        
        Public Event DivergenciasVeiculosUsadosRowChanged As DivergenciasVeiculosUsadosRowChangeEventHandler
        
        Public Event DivergenciasVeiculosUsadosRowDeleting As DivergenciasVeiculosUsadosRowChangeEventHandler
        
        Public Event DivergenciasVeiculosUsadosRowDeleted As DivergenciasVeiculosUsadosRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDivergenciasVeiculosUsadosRow(ByVal row As DivergenciasVeiculosUsadosRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDivergenciasVeiculosUsadosRow(ByVal Numero As String, ByVal DataEmissao As String, ByVal CodigoProduto As String, ByVal Descricao As String, ByVal CFOP As String, ByVal BasePisXML As String, ByVal AliqPIS As String, ByVal ValorPIS As String, ByVal BaseCofinsXML As String, ByVal AliqCOFINS As String, ByVal ValorCOFINS As String, ByVal BasePisCalculada As String, ByVal ValorPisCalculado As String, ByVal BaseCofinsCalculada As String, ByVal ValorCofinsCalculado As String, ByVal DiferencaBasePis As String, ByVal DiferencaValorPis As String, ByVal DiferencaBaseCofins As String, ByVal DiferencaValorCofins As String, ByVal AliqCofinsCadastro As String, ByVal AliqPISCadastro As String) As DivergenciasVeiculosUsadosRow
            Dim rowDivergenciasVeiculosUsadosRow As DivergenciasVeiculosUsadosRow = CType(Me.NewRow,DivergenciasVeiculosUsadosRow)
            Dim columnValuesArray() As Object = New Object() {Numero, DataEmissao, CodigoProduto, Descricao, CFOP, BasePisXML, AliqPIS, ValorPIS, BaseCofinsXML, AliqCOFINS, ValorCOFINS, BasePisCalculada, ValorPisCalculado, BaseCofinsCalculada, ValorCofinsCalculado, DiferencaBasePis, DiferencaValorPis, DiferencaBaseCofins, DiferencaValorCofins, AliqCofinsCadastro, AliqPISCadastro}
            rowDivergenciasVeiculosUsadosRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDivergenciasVeiculosUsadosRow)
            Return rowDivergenciasVeiculosUsadosRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DivergenciasVeiculosUsadosDataTable = CType(MyBase.Clone,DivergenciasVeiculosUsadosDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DivergenciasVeiculosUsadosDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNumero = MyBase.Columns("Numero")
            Me.columnDataEmissao = MyBase.Columns("DataEmissao")
            Me.columnCodigoProduto = MyBase.Columns("CodigoProduto")
            Me.columnDescricao = MyBase.Columns("Descricao")
            Me.columnCFOP = MyBase.Columns("CFOP")
            Me.columnBasePisXML = MyBase.Columns("BasePisXML")
            Me.columnAliqPIS = MyBase.Columns("AliqPIS")
            Me.columnValorPIS = MyBase.Columns("ValorPIS")
            Me.columnBaseCofinsXML = MyBase.Columns("BaseCofinsXML")
            Me.columnAliqCOFINS = MyBase.Columns("AliqCOFINS")
            Me.columnValorCOFINS = MyBase.Columns("ValorCOFINS")
            Me.columnBasePisCalculada = MyBase.Columns("BasePisCalculada")
            Me.columnValorPisCalculado = MyBase.Columns("ValorPisCalculado")
            Me.columnBaseCofinsCalculada = MyBase.Columns("BaseCofinsCalculada")
            Me.columnValorCofinsCalculado = MyBase.Columns("ValorCofinsCalculado")
            Me.columnDiferencaBasePis = MyBase.Columns("DiferencaBasePis")
            Me.columnDiferencaValorPis = MyBase.Columns("DiferencaValorPis")
            Me.columnDiferencaBaseCofins = MyBase.Columns("DiferencaBaseCofins")
            Me.columnDiferencaValorCofins = MyBase.Columns("DiferencaValorCofins")
            Me.columnAliqCofinsCadastro = MyBase.Columns("AliqCofinsCadastro")
            Me.columnAliqPISCadastro = MyBase.Columns("AliqPISCadastro")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNumero = New Global.System.Data.DataColumn("Numero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumero)
            Me.columnDataEmissao = New Global.System.Data.DataColumn("DataEmissao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEmissao)
            Me.columnCodigoProduto = New Global.System.Data.DataColumn("CodigoProduto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodigoProduto)
            Me.columnDescricao = New Global.System.Data.DataColumn("Descricao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescricao)
            Me.columnCFOP = New Global.System.Data.DataColumn("CFOP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFOP)
            Me.columnBasePisXML = New Global.System.Data.DataColumn("BasePisXML", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBasePisXML)
            Me.columnAliqPIS = New Global.System.Data.DataColumn("AliqPIS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAliqPIS)
            Me.columnValorPIS = New Global.System.Data.DataColumn("ValorPIS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorPIS)
            Me.columnBaseCofinsXML = New Global.System.Data.DataColumn("BaseCofinsXML", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBaseCofinsXML)
            Me.columnAliqCOFINS = New Global.System.Data.DataColumn("AliqCOFINS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAliqCOFINS)
            Me.columnValorCOFINS = New Global.System.Data.DataColumn("ValorCOFINS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorCOFINS)
            Me.columnBasePisCalculada = New Global.System.Data.DataColumn("BasePisCalculada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBasePisCalculada)
            Me.columnValorPisCalculado = New Global.System.Data.DataColumn("ValorPisCalculado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorPisCalculado)
            Me.columnBaseCofinsCalculada = New Global.System.Data.DataColumn("BaseCofinsCalculada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBaseCofinsCalculada)
            Me.columnValorCofinsCalculado = New Global.System.Data.DataColumn("ValorCofinsCalculado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorCofinsCalculado)
            Me.columnDiferencaBasePis = New Global.System.Data.DataColumn("DiferencaBasePis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiferencaBasePis)
            Me.columnDiferencaValorPis = New Global.System.Data.DataColumn("DiferencaValorPis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiferencaValorPis)
            Me.columnDiferencaBaseCofins = New Global.System.Data.DataColumn("DiferencaBaseCofins", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiferencaBaseCofins)
            Me.columnDiferencaValorCofins = New Global.System.Data.DataColumn("DiferencaValorCofins", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiferencaValorCofins)
            Me.columnAliqCofinsCadastro = New Global.System.Data.DataColumn("AliqCofinsCadastro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAliqCofinsCadastro)
            Me.columnAliqPISCadastro = New Global.System.Data.DataColumn("AliqPISCadastro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAliqPISCadastro)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDivergenciasVeiculosUsadosRow() As DivergenciasVeiculosUsadosRow
            Return CType(Me.NewRow,DivergenciasVeiculosUsadosRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DivergenciasVeiculosUsadosRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DivergenciasVeiculosUsadosRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DivergenciasVeiculosUsadosRowChangedEvent) Is Nothing) Then
                RaiseEvent DivergenciasVeiculosUsadosRowChanged(Me, New DivergenciasVeiculosUsadosRowChangeEvent(CType(e.Row,DivergenciasVeiculosUsadosRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DivergenciasVeiculosUsadosRowChangingEvent) Is Nothing) Then
                RaiseEvent DivergenciasVeiculosUsadosRowChanging(Me, New DivergenciasVeiculosUsadosRowChangeEvent(CType(e.Row,DivergenciasVeiculosUsadosRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DivergenciasVeiculosUsadosRowDeletedEvent) Is Nothing) Then
                RaiseEvent DivergenciasVeiculosUsadosRowDeleted(Me, New DivergenciasVeiculosUsadosRowChangeEvent(CType(e.Row,DivergenciasVeiculosUsadosRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DivergenciasVeiculosUsadosRowDeletingEvent) Is Nothing) Then
                RaiseEvent DivergenciasVeiculosUsadosRowDeleting(Me, New DivergenciasVeiculosUsadosRowChangeEvent(CType(e.Row,DivergenciasVeiculosUsadosRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDivergenciasVeiculosUsadosRow(ByVal row As DivergenciasVeiculosUsadosRow)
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
            attribute2.FixedValue = "DivergenciasVeiculosUsadosDataTable"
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
    Partial Public Class REINFGeralR2010DataTable
        Inherits Global.System.Data.TypedTableBase(Of REINFGeralR2010Row)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnnrInsc As Global.System.Data.DataColumn
        
        Private columncnpjPrestador As Global.System.Data.DataColumn
        
        Private columnvlrTotalBruto As Global.System.Data.DataColumn
        
        Private columnVlrTotalBaseRet As Global.System.Data.DataColumn
        
        Private columnvlrTotalRetPrinc As Global.System.Data.DataColumn
        
        Private columnvlrTotalRetAdic As Global.System.Data.DataColumn
        
        Private columnvlrTotalNRetPrinc As Global.System.Data.DataColumn
        
        Private columnvlrTotalNRetAdic As Global.System.Data.DataColumn
        
        Private columnNumDocto As Global.System.Data.DataColumn
        
        Private columnserie As Global.System.Data.DataColumn
        
        Private columndtEmissaoNF As Global.System.Data.DataColumn
        
        Private columnvlrBruto As Global.System.Data.DataColumn
        
        Private columntpServico As Global.System.Data.DataColumn
        
        Private columnvlrBaseRet As Global.System.Data.DataColumn
        
        Private columnvlrRetencao As Global.System.Data.DataColumn
        
        Private columnVlrRetSub As Global.System.Data.DataColumn
        
        Private columnvlrNRetPrinc As Global.System.Data.DataColumn
        
        Private columnNumeroRecibo As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "REINFGeralR2010"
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
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nrInscColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnrInsc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cnpjPrestadorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncnpjPrestador
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vlrTotalBrutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvlrTotalBruto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VlrTotalBaseRetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVlrTotalBaseRet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vlrTotalRetPrincColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvlrTotalRetPrinc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vlrTotalRetAdicColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvlrTotalRetAdic
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vlrTotalNRetPrincColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvlrTotalNRetPrinc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vlrTotalNRetAdicColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvlrTotalNRetAdic
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NumDoctoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumDocto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property serieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnserie
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dtEmissaoNFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndtEmissaoNF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vlrBrutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvlrBruto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tpServicoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntpServico
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vlrBaseRetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvlrBaseRet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vlrRetencaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvlrRetencao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VlrRetSubColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVlrRetSub
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vlrNRetPrincColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvlrNRetPrinc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NumeroReciboColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumeroRecibo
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As REINFGeralR2010Row
            Get
                Return CType(Me.Rows(index),REINFGeralR2010Row)
            End Get
        End Property
        
        Public Event REINFGeralR2010RowChanging As REINFGeralR2010RowChangeEventHandler
        
        Public Event REINFGeralR2010RowChanged As REINFGeralR2010RowChangeEventHandler
        
        Public Event REINFGeralR2010RowDeleting As REINFGeralR2010RowChangeEventHandler
        
        Public Event REINFGeralR2010RowDeleted As REINFGeralR2010RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddREINFGeralR2010Row(ByVal row As REINFGeralR2010Row)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class

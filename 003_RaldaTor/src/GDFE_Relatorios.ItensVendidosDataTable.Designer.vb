Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_LMCDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_LMCRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGDFE_LMCRow() As GDFE_LMCRow
            Return CType(Me.NewRow,GDFE_LMCRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GDFE_LMCRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GDFE_LMCRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GDFE_LMCRowChangedEvent) Is Nothing) Then
                RaiseEvent GDFE_LMCRowChanged(Me, New GDFE_LMCRowChangeEvent(CType(e.Row,GDFE_LMCRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GDFE_LMCRowChangingEvent) Is Nothing) Then
                RaiseEvent GDFE_LMCRowChanging(Me, New GDFE_LMCRowChangeEvent(CType(e.Row,GDFE_LMCRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GDFE_LMCRowDeletedEvent) Is Nothing) Then
                RaiseEvent GDFE_LMCRowDeleted(Me, New GDFE_LMCRowChangeEvent(CType(e.Row,GDFE_LMCRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GDFE_LMCRowDeletingEvent) Is Nothing) Then
                RaiseEvent GDFE_LMCRowDeleting(Me, New GDFE_LMCRowChangeEvent(CType(e.Row,GDFE_LMCRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGDFE_LMCRow(ByVal row As GDFE_LMCRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As GDFE_Relatorios = New GDFE_Relatorios()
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
            attribute2.FixedValue = "GDFE_LMCDataTable"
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
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class GDFE_ItensVendidosDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_ItensVendidosRow)
        
        Private columnNroFabricacao As Global.System.Data.DataColumn
        
        Private columnDataMovimento As Global.System.Data.DataColumn
        
        Private columnSeqRecepcao As Global.System.Data.DataColumn
        
        Private columnTotalizador As Global.System.Data.DataColumn
        
        Private columnCOO As Global.System.Data.DataColumn
        
        Private columnProduto As Global.System.Data.DataColumn
        
        Private columnDescricao As Global.System.Data.DataColumn
        
        Private columnSequencialItem As Global.System.Data.DataColumn
        
        Private columnQtde As Global.System.Data.DataColumn
        
        Private columnQtde_Canc As Global.System.Data.DataColumn
        
        Private columnUnidade As Global.System.Data.DataColumn
        
        Private columnValorItem As Global.System.Data.DataColumn
        
        Private columnIndicadorCancel As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GDFE_ItensVendidos"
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
        Public ReadOnly Property NroFabricacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNroFabricacao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataMovimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataMovimento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeqRecepcaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeqRecepcao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalizadorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalizador
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProdutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProduto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescricaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescricao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SequencialItemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSequencialItem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QtdeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtde
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Qtde_CancColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtde_Canc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UnidadeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUnidade
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorItemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorItem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IndicadorCancelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIndicadorCancel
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As GDFE_ItensVendidosRow
            Get
                Return CType(Me.Rows(index),GDFE_ItensVendidosRow)
            End Get
        End Property
        
        Public Event GDFE_ItensVendidosRowChanging As GDFE_ItensVendidosRowChangeEventHandler
        
        Public Event GDFE_ItensVendidosRowChanged As GDFE_ItensVendidosRowChangeEventHandler
        
        Public Event GDFE_ItensVendidosRowDeleting As GDFE_ItensVendidosRowChangeEventHandler
        
        Public Event GDFE_ItensVendidosRowDeleted As GDFE_ItensVendidosRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGDFE_ItensVendidosRow(ByVal row As GDFE_ItensVendidosRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGDFE_ItensVendidosRow(ByVal NroFabricacao As String, ByVal DataMovimento As String, ByVal SeqRecepcao As String, ByVal Totalizador As String, ByVal COO As String, ByVal Produto As String, ByVal Descricao As String, ByVal SequencialItem As String, ByVal Qtde As Decimal, ByVal Qtde_Canc As Decimal, ByVal Unidade As String, ByVal ValorItem As Decimal, ByVal IndicadorCancel As String) As GDFE_ItensVendidosRow
            Dim rowGDFE_ItensVendidosRow As GDFE_ItensVendidosRow = CType(Me.NewRow,GDFE_ItensVendidosRow)
            Dim columnValuesArray() As Object = New Object() {NroFabricacao, DataMovimento, SeqRecepcao, Totalizador, COO, Produto, Descricao, SequencialItem, Qtde, Qtde_Canc, Unidade, ValorItem, IndicadorCancel}
            rowGDFE_ItensVendidosRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGDFE_ItensVendidosRow)
            Return rowGDFE_ItensVendidosRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GDFE_ItensVendidosDataTable = CType(MyBase.Clone,GDFE_ItensVendidosDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GDFE_ItensVendidosDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNroFabricacao = MyBase.Columns("NroFabricacao")
            Me.columnDataMovimento = MyBase.Columns("DataMovimento")
            Me.columnSeqRecepcao = MyBase.Columns("SeqRecepcao")
            Me.columnTotalizador = MyBase.Columns("Totalizador")
            Me.columnCOO = MyBase.Columns("COO")
            Me.columnProduto = MyBase.Columns("Produto")
            Me.columnDescricao = MyBase.Columns("Descricao")
            Me.columnSequencialItem = MyBase.Columns("SequencialItem")
            Me.columnQtde = MyBase.Columns("Qtde")
            Me.columnQtde_Canc = MyBase.Columns("Qtde_Canc")
            Me.columnUnidade = MyBase.Columns("Unidade")
            Me.columnValorItem = MyBase.Columns("ValorItem")
            Me.columnIndicadorCancel = MyBase.Columns("IndicadorCancel")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNroFabricacao = New Global.System.Data.DataColumn("NroFabricacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNroFabricacao)
            Me.columnDataMovimento = New Global.System.Data.DataColumn("DataMovimento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMovimento)
            Me.columnSeqRecepcao = New Global.System.Data.DataColumn("SeqRecepcao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeqRecepcao)
            Me.columnTotalizador = New Global.System.Data.DataColumn("Totalizador", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalizador)
            Me.columnCOO = New Global.System.Data.DataColumn("COO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOO)
            Me.columnProduto = New Global.System.Data.DataColumn("Produto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProduto)
            Me.columnDescricao = New Global.System.Data.DataColumn("Descricao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescricao)
            Me.columnSequencialItem = New Global.System.Data.DataColumn("SequencialItem", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSequencialItem)
            Me.columnQtde = New Global.System.Data.DataColumn("Qtde", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtde)
            Me.columnQtde_Canc = New Global.System.Data.DataColumn("Qtde_Canc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtde_Canc)
            Me.columnUnidade = New Global.System.Data.DataColumn("Unidade", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnidade)
            Me.columnValorItem = New Global.System.Data.DataColumn("ValorItem", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorItem)
            Me.columnIndicadorCancel = New Global.System.Data.DataColumn("IndicadorCancel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIndicadorCancel)

            Me.columnNroFabricacao.MaxLength = 20
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGDFE_ItensVendidosRow() As GDFE_ItensVendidosRow
            Return CType(Me.NewRow,GDFE_ItensVendidosRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GDFE_ItensVendidosRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GDFE_ItensVendidosRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GDFE_ItensVendidosRowChangedEvent) Is Nothing) Then
                RaiseEvent GDFE_ItensVendidosRowChanged(Me, New GDFE_ItensVendidosRowChangeEvent(CType(e.Row,GDFE_ItensVendidosRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GDFE_ItensVendidosRowChangingEvent) Is Nothing) Then
                RaiseEvent GDFE_ItensVendidosRowChanging(Me, New GDFE_ItensVendidosRowChangeEvent(CType(e.Row,GDFE_ItensVendidosRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GDFE_ItensVendidosRowDeletedEvent) Is Nothing) Then
                RaiseEvent GDFE_ItensVendidosRowDeleted(Me, New GDFE_ItensVendidosRowChangeEvent(CType(e.Row,GDFE_ItensVendidosRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GDFE_ItensVendidosRowDeletingEvent) Is Nothing) Then
                RaiseEvent GDFE_ItensVendidosRowDeleting(Me, New GDFE_ItensVendidosRowChangeEvent(CType(e.Row,GDFE_ItensVendidosRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGDFE_ItensVendidosRow(ByVal row As GDFE_ItensVendidosRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As GDFE_Relatorios = New GDFE_Relatorios()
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
            attribute2.FixedValue = "GDFE_ItensVendidosDataTable"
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
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class GDFE_OperacoesNaoFiscaisDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_OperacoesNaoFiscaisRow)
        
        Private columnNroFabricacao As Global.System.Data.DataColumn
        
        Private columnPDV As Global.System.Data.DataColumn
        
        Private columnVl_RecargaCelular As Global.System.Data.DataColumn
        
        Private columnVl_RecargaCelularCanc As Global.System.Data.DataColumn
        
        Private columnVl_CupomFiscal As Global.System.Data.DataColumn
        
        Private columnVl_CupomFiscalCanc As Global.System.Data.DataColumn
        
        Private columnVl_Total As Global.System.Data.DataColumn
        
        Private columnDataMovimento As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GDFE_OperacoesNaoFiscais"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Public Event GDFE_OperacoesNaoFiscaisRowChanging As GDFE_OperacoesNaoFiscaisRowChangeEventHandler
        
        Public Event GDFE_OperacoesNaoFiscaisRowChanged As GDFE_OperacoesNaoFiscaisRowChangeEventHandler
        
        Public Event GDFE_OperacoesNaoFiscaisRowDeleting As GDFE_OperacoesNaoFiscaisRowChangeEventHandler
        
        Public Event GDFE_OperacoesNaoFiscaisRowDeleted As GDFE_OperacoesNaoFiscaisRowChangeEventHandler
        
    End Class
    
End Class

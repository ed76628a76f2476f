Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AjusteEstornoImpostoDataTable
        Inherits Global.System.Data.TypedTableBase(Of AjusteEstornoImpostoRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AjusteEstornoImpostoRowChanging(Me, New AjusteEstornoImpostoRowChangeEvent(CType(e.Row,AjusteEstornoImpostoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AjusteEstornoImpostoRowDeleted(Me, New AjusteEstornoImpostoRowChangeEvent(CType(e.Row,AjusteEstornoImpostoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AjusteEstornoImpostoRowDeleting(Me, New AjusteEstornoImpostoRowChangeEvent(CType(e.Row,AjusteEstornoImpostoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveAjusteEstornoImpostoRow(ByVal row As AjusteEstornoImpostoRow)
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
            attribute2.FixedValue = "AjusteEstornoImpostoDataTable"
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
    Partial Public Class InconsistenciasGIADataTable
        Inherits Global.System.Data.TypedTableBase(Of InconsistenciasGIARow)
        
        Private columnCOD_PART As Global.System.Data.DataColumn
        
        Private columnDT_DOC As Global.System.Data.DataColumn
        
        Private columnCOD_MOD As Global.System.Data.DataColumn
        
        Private columnCOD_SIT As Global.System.Data.DataColumn
        
        Private columnNUM_DOC As Global.System.Data.DataColumn
        
        Private columnR150_PART_NOME As Global.System.Data.DataColumn
        
        Private columnCST_ICMS As Global.System.Data.DataColumn
        
        Private columnCFOP As Global.System.Data.DataColumn
        
        Private columnUF As Global.System.Data.DataColumn
        
        Private columnAliquota As Global.System.Data.DataColumn
        
        Private columnProduto As Global.System.Data.DataColumn
        
        Private columnDescricao As Global.System.Data.DataColumn
        
        Private columnValorContabil As Global.System.Data.DataColumn
        
        Private columnValorBase As Global.System.Data.DataColumn
        
        Private columnValorImposto As Global.System.Data.DataColumn
        
        Private columnValorIsento As Global.System.Data.DataColumn
        
        Private columnValorOutras As Global.System.Data.DataColumn
        
        Private columnValorST As Global.System.Data.DataColumn
        
        Private columnValorDesconto As Global.System.Data.DataColumn
        
        Private columnValorIPI As Global.System.Data.DataColumn
        
        Private columnValorCanceladas As Global.System.Data.DataColumn
        
        Private columnDiferenca As Global.System.Data.DataColumn
        
        Private columnValorIPIDevolucao As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "InconsistenciasGIA"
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
        Public ReadOnly Property COD_PARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_PART
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DT_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDT_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_MODColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_MOD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_SITColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_SIT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUM_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R150_PART_NOMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR150_PART_NOME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CST_ICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCST_ICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CFOPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFOP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AliquotaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAliquota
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
        Public ReadOnly Property ValorContabilColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorContabil
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorBaseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorBase
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorImpostoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorImposto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorIsentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorIsento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorOutrasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorOutras
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorDescontoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorDesconto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorIPIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorIPI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorCanceladasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorCanceladas
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DiferencaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDiferenca
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorIPIDevolucaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorIPIDevolucao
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As InconsistenciasGIARow
            Get
                Return CType(Me.Rows(index),InconsistenciasGIARow)
            End Get
        End Property
        
        Public Event InconsistenciasGIARowChanging As InconsistenciasGIARowChangeEventHandler
        
        Public Event InconsistenciasGIARowChanged As InconsistenciasGIARowChangeEventHandler
        
        Public Event InconsistenciasGIARowDeleting As InconsistenciasGIARowChangeEventHandler
        
        Public Event InconsistenciasGIARowDeleted As InconsistenciasGIARowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddInconsistenciasGIARow(ByVal row As InconsistenciasGIARow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddInconsistenciasGIARow(ByVal COD_PART As String, ByVal DT_DOC As Date, ByVal COD_MOD As String, ByVal COD_SIT As String, ByVal NUM_DOC As String, ByVal R150_PART_NOME As String, ByVal CST_ICMS As String, ByVal CFOP As String, ByVal UF As String, ByVal Aliquota As Decimal, ByVal Produto As String, ByVal Descricao As String, ByVal ValorContabil As Decimal, ByVal ValorBase As Decimal, ByVal ValorImposto As Decimal, ByVal ValorIsento As Decimal, ByVal ValorOutras As Decimal, ByVal ValorST As Decimal, ByVal ValorDesconto As Decimal, ByVal ValorIPI As Decimal, ByVal ValorCanceladas As Decimal, ByVal Diferenca As Decimal, ByVal ValorIPIDevolucao As Decimal) As InconsistenciasGIARow
            Dim rowInconsistenciasGIARow As InconsistenciasGIARow = CType(Me.NewRow,InconsistenciasGIARow)
            Dim columnValuesArray() As Object = New Object() {COD_PART, DT_DOC, COD_MOD, COD_SIT, NUM_DOC, R150_PART_NOME, CST_ICMS, CFOP, UF, Aliquota, Produto, Descricao, ValorContabil, ValorBase, ValorImposto, ValorIsento, ValorOutras, ValorST, ValorDesconto, ValorIPI, ValorCanceladas, Diferenca, ValorIPIDevolucao}
            rowInconsistenciasGIARow.ItemArray = columnValuesArray
            Me.Rows.Add(rowInconsistenciasGIARow)
            Return rowInconsistenciasGIARow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As InconsistenciasGIADataTable = CType(MyBase.Clone,InconsistenciasGIADataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New InconsistenciasGIADataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCOD_PART = MyBase.Columns("COD_PART")
            Me.columnDT_DOC = MyBase.Columns("DT_DOC")
            Me.columnCOD_MOD = MyBase.Columns("COD_MOD")
            Me.columnCOD_SIT = MyBase.Columns("COD_SIT")
            Me.columnNUM_DOC = MyBase.Columns("NUM_DOC")
            Me.columnR150_PART_NOME = MyBase.Columns("R150_PART_NOME")
            Me.columnCST_ICMS = MyBase.Columns("CST_ICMS")
            Me.columnCFOP = MyBase.Columns("CFOP")
            Me.columnUF = MyBase.Columns("UF")
            Me.columnAliquota = MyBase.Columns("Aliquota")
            Me.columnProduto = MyBase.Columns("Produto")
            Me.columnDescricao = MyBase.Columns("Descricao")
            Me.columnValorContabil = MyBase.Columns("ValorContabil")
            Me.columnValorBase = MyBase.Columns("ValorBase")
            Me.columnValorImposto = MyBase.Columns("ValorImposto")
            Me.columnValorIsento = MyBase.Columns("ValorIsento")
            Me.columnValorOutras = MyBase.Columns("ValorOutras")
            Me.columnValorST = MyBase.Columns("ValorST")
            Me.columnValorDesconto = MyBase.Columns("ValorDesconto")
            Me.columnValorIPI = MyBase.Columns("ValorIPI")
            Me.columnValorCanceladas = MyBase.Columns("ValorCanceladas")
            Me.columnDiferenca = MyBase.Columns("Diferenca")
            Me.columnValorIPIDevolucao = MyBase.Columns("ValorIPIDevolucao")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCOD_PART = New Global.System.Data.DataColumn("COD_PART", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_PART)
            Me.columnDT_DOC = New Global.System.Data.DataColumn("DT_DOC", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDT_DOC)
            Me.columnCOD_MOD = New Global.System.Data.DataColumn("COD_MOD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_MOD)
            Me.columnCOD_SIT = New Global.System.Data.DataColumn("COD_SIT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_SIT)
            Me.columnNUM_DOC = New Global.System.Data.DataColumn("NUM_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_DOC)
            Me.columnR150_PART_NOME = New Global.System.Data.DataColumn("R150_PART_NOME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR150_PART_NOME)
            Me.columnCST_ICMS = New Global.System.Data.DataColumn("CST_ICMS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCST_ICMS)
            Me.columnCFOP = New Global.System.Data.DataColumn("CFOP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFOP)
            Me.columnUF = New Global.System.Data.DataColumn("UF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUF)
            Me.columnAliquota = New Global.System.Data.DataColumn("Aliquota", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAliquota)
            Me.columnProduto = New Global.System.Data.DataColumn("Produto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProduto)
            Me.columnDescricao = New Global.System.Data.DataColumn("Descricao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescricao)
            Me.columnValorContabil = New Global.System.Data.DataColumn("ValorContabil", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorContabil)
            Me.columnValorBase = New Global.System.Data.DataColumn("ValorBase", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorBase)
            Me.columnValorImposto = New Global.System.Data.DataColumn("ValorImposto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorImposto)
            Me.columnValorIsento = New Global.System.Data.DataColumn("ValorIsento", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorIsento)
            Me.columnValorOutras = New Global.System.Data.DataColumn("ValorOutras", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorOutras)
            Me.columnValorST = New Global.System.Data.DataColumn("ValorST", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorST)
            Me.columnValorDesconto = New Global.System.Data.DataColumn("ValorDesconto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorDesconto)
            Me.columnValorIPI = New Global.System.Data.DataColumn("ValorIPI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorIPI)
            Me.columnValorCanceladas = New Global.System.Data.DataColumn("ValorCanceladas", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorCanceladas)
            Me.columnDiferenca = New Global.System.Data.DataColumn("Diferenca", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiferenca)
            Me.columnValorIPIDevolucao = New Global.System.Data.DataColumn("ValorIPIDevolucao", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorIPIDevolucao)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewInconsistenciasGIARow() As InconsistenciasGIARow
            Return CType(Me.NewRow,InconsistenciasGIARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New InconsistenciasGIARow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(InconsistenciasGIARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent InconsistenciasGIARowChanged(Me, New InconsistenciasGIARowChangeEvent(CType(e.Row,InconsistenciasGIARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent InconsistenciasGIARowChanging(Me, New InconsistenciasGIARowChangeEvent(CType(e.Row,InconsistenciasGIARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent InconsistenciasGIARowDeleted(Me, New InconsistenciasGIARowChangeEvent(CType(e.Row,InconsistenciasGIARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent InconsistenciasGIARowDeleting(Me, New InconsistenciasGIARowChangeEvent(CType(e.Row,InconsistenciasGIARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveInconsistenciasGIARow(ByVal row As InconsistenciasGIARow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class

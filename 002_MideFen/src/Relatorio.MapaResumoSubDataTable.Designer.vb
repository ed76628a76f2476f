Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MapaResumoDataTable
        Inherits Global.System.Data.TypedTableBase(Of MapaResumoRow)
        
        Public Event MapaResumoRowDeleted As MapaResumoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddMapaResumoRow(ByVal row As MapaResumoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddMapaResumoRow( _
                    ByVal Identificacao As String,  _
                    ByVal Nome As String,  _
                    ByVal NroFabricacao As String,  _
                    ByVal PDV As String,  _
                    ByVal DataMovimento As Date,  _
                    ByVal tDia As Decimal,  _
                    ByVal tCANtDesc As Decimal,  _
                    ByVal tContabil As Decimal,  _
                    ByVal tSUBST As Decimal,  _
                    ByVal t07 As Decimal,  _
                    ByVal GT As Decimal,  _
                    ByVal COOCuponsPrimeiro As String,  _
                    ByVal COOCuponsUltimo As String,  _
                    ByVal tOutro As Decimal,  _
                    ByVal t12 As Decimal,  _
                    ByVal t18 As Decimal,  _
                    ByVal t25 As Decimal,  _
                    ByVal tISENTO As Decimal,  _
                    ByVal tDebitado As Decimal,  _
                    ByVal tISS As Decimal,  _
                    ByVal CRZ As String,  _
                    ByVal tNTrib As Decimal,  _
                    ByVal tDinheiro As Decimal,  _
                    ByVal tOutroMeio As Decimal,  _
                    ByVal t08 As Decimal,  _
                    ByVal t13 As Decimal,  _
                    ByVal t19 As Decimal,  _
                    ByVal t26 As Decimal,  _
                    ByVal t17 As Decimal,  _
                    ByVal t09 As Decimal,  _
                    ByVal t14 As Decimal,  _
                    ByVal t20 As Decimal,  _
                    ByVal t27 As Decimal,  _
                    ByVal Seq As String,  _
                    ByVal t11 As Decimal) As MapaResumoRow
            Dim rowMapaResumoRow As MapaResumoRow = CType(Me.NewRow, MapaResumoRow)
            Dim columnValuesArray() As Object = New Object() {Identificacao, Nome, NroFabricacao, PDV, DataMovimento, tDia, tCANtDesc, tContabil, tSUBST, t07, GT, COOCuponsPrimeiro, COOCuponsUltimo, tOutro, t12, t18, t25, tISENTO, tDebitado, tISS, CRZ, tNTrib, tDinheiro, tOutroMeio, t08, t13, t19, t26, t17, t09, t14, t20, t27, Seq, t11}
            rowMapaResumoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMapaResumoRow)
            Return rowMapaResumoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MapaResumoDataTable = CType(MyBase.Clone, MapaResumoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MapaResumoDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIdentificacao = MyBase.Columns("Identificacao")
            Me.columnNome = MyBase.Columns("Nome")
            Me.columnNroFabricacao = MyBase.Columns("NroFabricacao")
            Me.columnPDV = MyBase.Columns("PDV")
            Me.columnDataMovimento = MyBase.Columns("DataMovimento")
            Me.columntDia = MyBase.Columns("tDia")
            Me.columntCANtDesc = MyBase.Columns("tCANtDesc")
            Me.columntContabil = MyBase.Columns("tContabil")
            Me.columntSUBST = MyBase.Columns("tSUBST")
            Me.columnt07 = MyBase.Columns("t07")
            Me.columnGT = MyBase.Columns("GT")
            Me.columnCOOCuponsPrimeiro = MyBase.Columns("COOCuponsPrimeiro")
            Me.columnCOOCuponsUltimo = MyBase.Columns("COOCuponsUltimo")
            Me.columntOutro = MyBase.Columns("tOutro")
            Me.columnt12 = MyBase.Columns("t12")
            Me.columnt18 = MyBase.Columns("t18")
            Me.columnt25 = MyBase.Columns("t25")
            Me.columntISENTO = MyBase.Columns("tISENTO")
            Me.columntDebitado = MyBase.Columns("tDebitado")
            Me.columntISS = MyBase.Columns("tISS")
            Me.columnCRZ = MyBase.Columns("CRZ")
            Me.columntNTrib = MyBase.Columns("tNTrib")
            Me.columntDinheiro = MyBase.Columns("tDinheiro")
            Me.columntOutroMeio = MyBase.Columns("tOutroMeio")
            Me.columnt08 = MyBase.Columns("t08")
            Me.columnt13 = MyBase.Columns("t13")
            Me.columnt19 = MyBase.Columns("t19")
            Me.columnt26 = MyBase.Columns("t26")
            Me.columnt17 = MyBase.Columns("t17")
            Me.columnt09 = MyBase.Columns("t09")
            Me.columnt14 = MyBase.Columns("t14")
            Me.columnt20 = MyBase.Columns("t20")
            Me.columnt27 = MyBase.Columns("t27")
            Me.columnSeq = MyBase.Columns("Seq")
            Me.columnt11 = MyBase.Columns("t11")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIdentificacao = New Global.System.Data.DataColumn("Identificacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdentificacao)
            Me.columnNome = New Global.System.Data.DataColumn("Nome", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNome)
            Me.columnNroFabricacao = New Global.System.Data.DataColumn("NroFabricacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNroFabricacao)
            Me.columnPDV = New Global.System.Data.DataColumn("PDV", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDV)
            Me.columnDataMovimento = New Global.System.Data.DataColumn("DataMovimento", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMovimento)
            Me.columntDia = New Global.System.Data.DataColumn("tDia", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntDia)
            Me.columntCANtDesc = New Global.System.Data.DataColumn("tCANtDesc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntCANtDesc)
            Me.columntContabil = New Global.System.Data.DataColumn("tContabil", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntContabil)
            Me.columntSUBST = New Global.System.Data.DataColumn("tSUBST", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntSUBST)
            Me.columnt07 = New Global.System.Data.DataColumn("t07", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt07)
            Me.columnGT = New Global.System.Data.DataColumn("GT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGT)
            Me.columnCOOCuponsPrimeiro = New Global.System.Data.DataColumn("COOCuponsPrimeiro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOOCuponsPrimeiro)
            Me.columnCOOCuponsUltimo = New Global.System.Data.DataColumn("COOCuponsUltimo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOOCuponsUltimo)
            Me.columntOutro = New Global.System.Data.DataColumn("tOutro", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntOutro)
            Me.columnt12 = New Global.System.Data.DataColumn("t12", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt12)
            Me.columnt18 = New Global.System.Data.DataColumn("t18", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt18)
            Me.columnt25 = New Global.System.Data.DataColumn("t25", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt25)
            Me.columntISENTO = New Global.System.Data.DataColumn("tISENTO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntISENTO)
            Me.columntDebitado = New Global.System.Data.DataColumn("tDebitado", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntDebitado)
            Me.columntISS = New Global.System.Data.DataColumn("tISS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntISS)
            Me.columnCRZ = New Global.System.Data.DataColumn("CRZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRZ)
            Me.columntNTrib = New Global.System.Data.DataColumn("tNTrib", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntNTrib)
            Me.columntDinheiro = New Global.System.Data.DataColumn("tDinheiro", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntDinheiro)
            Me.columntOutroMeio = New Global.System.Data.DataColumn("tOutroMeio", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntOutroMeio)
            Me.columnt08 = New Global.System.Data.DataColumn("t08", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt08)
            Me.columnt13 = New Global.System.Data.DataColumn("t13", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt13)
            Me.columnt19 = New Global.System.Data.DataColumn("t19", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt19)
            Me.columnt26 = New Global.System.Data.DataColumn("t26", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt26)
            Me.columnt17 = New Global.System.Data.DataColumn("t17", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt17)
            Me.columnt09 = New Global.System.Data.DataColumn("t09", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt09)
            Me.columnt14 = New Global.System.Data.DataColumn("t14", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt14)
            Me.columnt20 = New Global.System.Data.DataColumn("t20", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt20)
            Me.columnt27 = New Global.System.Data.DataColumn("t27", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt27)
            Me.columnSeq = New Global.System.Data.DataColumn("Seq", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeq)
            Me.columnt11 = New Global.System.Data.DataColumn("t11", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnt11)
            Me.columnIdentificacao.MaxLength = 14
            Me.columnNome.MaxLength = 50
            Me.columnNroFabricacao.AllowDBNull = false
            Me.columnNroFabricacao.MaxLength = 20
            Me.columnPDV.AllowDBNull = false
            Me.columnPDV.MaxLength = 12
            Me.columnDataMovimento.AllowDBNull = false
            Me.columnCOOCuponsPrimeiro.MaxLength = 15
            Me.columnCOOCuponsUltimo.MaxLength = 15
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewMapaResumoRow() As MapaResumoRow
            Return CType(Me.NewRow, MapaResumoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MapaResumoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MapaResumoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MapaResumoRowChanged(Me, New MapaResumoRowChangeEvent(CType(e.Row,MapaResumoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MapaResumoRowChanging(Me, New MapaResumoRowChangeEvent(CType(e.Row,MapaResumoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MapaResumoRowDeleted(Me, New MapaResumoRowChangeEvent(CType(e.Row,MapaResumoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MapaResumoRowDeleting(Me, New MapaResumoRowChangeEvent(CType(e.Row,MapaResumoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveMapaResumoRow(ByVal row As MapaResumoRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As Relatorio = New Relatorio
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "MapaResumoDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class MapaResumoSubDataTable
        Inherits Global.System.Data.TypedTableBase(Of MapaResumoSubRow)
        
        Private columnNroFabricacao As Global.System.Data.DataColumn
        
        Private columnPDV As Global.System.Data.DataColumn
        
        Private columntDia As Global.System.Data.DataColumn
        
        Private columntCANtDESC As Global.System.Data.DataColumn
        
        Private columntContabil As Global.System.Data.DataColumn
        
        Private columntSUBST As Global.System.Data.DataColumn
        
        Private columnGT As Global.System.Data.DataColumn
        
        Private columnCOOCuponsPrimeiro As Global.System.Data.DataColumn
        
        Private columnCOOCuponsUltimo As Global.System.Data.DataColumn
        
        Private columnt07 As Global.System.Data.DataColumn
        
        Private columnt08 As Global.System.Data.DataColumn
        
        Private columntOutro As Global.System.Data.DataColumn
        
        Private columnt12 As Global.System.Data.DataColumn
        
        Private columnt13 As Global.System.Data.DataColumn
        
        Private columnt17 As Global.System.Data.DataColumn
        
        Private columnt18 As Global.System.Data.DataColumn
        
        Private columnt19 As Global.System.Data.DataColumn
        
        Private columnt25 As Global.System.Data.DataColumn
        
        Private columnt26 As Global.System.Data.DataColumn
        
        Private columnCRZ As Global.System.Data.DataColumn
        
        Private columntISENTO As Global.System.Data.DataColumn
        
        Private columntDebitado As Global.System.Data.DataColumn
        
        Private columntISS As Global.System.Data.DataColumn
        
        Private columntNTrib As Global.System.Data.DataColumn
        
        Private columntDinheiro As Global.System.Data.DataColumn
        
        Private columntOutroMeio As Global.System.Data.DataColumn
        
        Private columnt09 As Global.System.Data.DataColumn
        
        Private columnt14 As Global.System.Data.DataColumn
        
        Private columnt20 As Global.System.Data.DataColumn
        
        Private columnt27 As Global.System.Data.DataColumn
        
        Private columnSeq As Global.System.Data.DataColumn
        
        Private columnt11 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MapaResumoSub"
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
        Public ReadOnly Property PDVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tDiaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntDia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tCANtDESCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntCANtDESC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tContabilColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntContabil
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tSUBSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntSUBST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COOCuponsPrimeiroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOOCuponsPrimeiro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COOCuponsUltimoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOOCuponsUltimo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tOutroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntOutro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CRZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCRZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tISENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntISENTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tDebitadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntDebitado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tISSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntISS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tNTribColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntNTrib
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tDinheiroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntDinheiro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tOutroMeioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntOutroMeio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt11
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MapaResumoSubRow
            Get
                Return CType(Me.Rows(index),MapaResumoSubRow)
            End Get
        End Property
        
        Public Event MapaResumoSubRowChanging As MapaResumoSubRowChangeEventHandler
        
        Public Event MapaResumoSubRowChanged As MapaResumoSubRowChangeEventHandler
        
        Public Event MapaResumoSubRowDeleting As MapaResumoSubRowChangeEventHandler
        
        Public Event MapaResumoSubRowDeleted As MapaResumoSubRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddMapaResumoSubRow(ByVal row As MapaResumoSubRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class

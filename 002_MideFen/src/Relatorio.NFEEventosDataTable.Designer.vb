Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DIVERGENCIAS_IPIDataTable
        Inherits Global.System.Data.TypedTableBase(Of DIVERGENCIAS_IPIRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Overloads Sub InitVars()
            Me.columnNUM_DOC = MyBase.Columns("NUM_DOC")
            Me.columnATIVIDADE = MyBase.Columns("ATIVIDADE")
            Me.columnC170_COD_ITEM = MyBase.Columns("C170_COD_ITEM")
            Me.columnC170_DESCR_COMPL = MyBase.Columns("C170_DESCR_COMPL")
            Me.columnC170_CFOP = MyBase.Columns("C170_CFOP")
            Me.columnR200_COD_NCM = MyBase.Columns("R200_COD_NCM")
            Me.columnC170_VL_BC_IPI = MyBase.Columns("C170_VL_BC_IPI")
            Me.columnC170_ALIQ_IPI = MyBase.Columns("C170_ALIQ_IPI")
            Me.columnC170_VL_IPI = MyBase.Columns("C170_VL_IPI")
            Me.columnBCIPI = MyBase.Columns("BCIPI")
            Me.columnC170_ALIQ_IPI_CADPROD = MyBase.Columns("C170_ALIQ_IPI_CADPROD")
            Me.columnVLIPI = MyBase.Columns("VLIPI")
            Me.columnDIFERENCA = MyBase.Columns("DIFERENCA")
            Me.columnDT_DOC = MyBase.Columns("DT_DOC")
            Me.columnCOD_PART = MyBase.Columns("COD_PART")
            Me.columnR150_PART_NOME = MyBase.Columns("R150_PART_NOME")
            Me.columnCST_IPI_CAD = MyBase.Columns("CST_IPI_CAD")
            Me.columnCST_IPI_XML = MyBase.Columns("CST_IPI_XML")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNUM_DOC = New Global.System.Data.DataColumn("NUM_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_DOC)
            Me.columnATIVIDADE = New Global.System.Data.DataColumn("ATIVIDADE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnATIVIDADE)
            Me.columnC170_COD_ITEM = New Global.System.Data.DataColumn("C170_COD_ITEM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC170_COD_ITEM)
            Me.columnC170_DESCR_COMPL = New Global.System.Data.DataColumn("C170_DESCR_COMPL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC170_DESCR_COMPL)
            Me.columnC170_CFOP = New Global.System.Data.DataColumn("C170_CFOP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC170_CFOP)
            Me.columnR200_COD_NCM = New Global.System.Data.DataColumn("R200_COD_NCM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR200_COD_NCM)
            Me.columnC170_VL_BC_IPI = New Global.System.Data.DataColumn("C170_VL_BC_IPI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC170_VL_BC_IPI)
            Me.columnC170_ALIQ_IPI = New Global.System.Data.DataColumn("C170_ALIQ_IPI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC170_ALIQ_IPI)
            Me.columnC170_VL_IPI = New Global.System.Data.DataColumn("C170_VL_IPI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC170_VL_IPI)
            Me.columnBCIPI = New Global.System.Data.DataColumn("BCIPI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBCIPI)
            Me.columnC170_ALIQ_IPI_CADPROD = New Global.System.Data.DataColumn("C170_ALIQ_IPI_CADPROD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC170_ALIQ_IPI_CADPROD)
            Me.columnVLIPI = New Global.System.Data.DataColumn("VLIPI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVLIPI)
            Me.columnDIFERENCA = New Global.System.Data.DataColumn("DIFERENCA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDIFERENCA)
            Me.columnDT_DOC = New Global.System.Data.DataColumn("DT_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDT_DOC)
            Me.columnCOD_PART = New Global.System.Data.DataColumn("COD_PART", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_PART)
            Me.columnR150_PART_NOME = New Global.System.Data.DataColumn("R150_PART_NOME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR150_PART_NOME)
            Me.columnCST_IPI_CAD = New Global.System.Data.DataColumn("CST_IPI_CAD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCST_IPI_CAD)
            Me.columnCST_IPI_XML = New Global.System.Data.DataColumn("CST_IPI_XML", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCST_IPI_XML)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDIVERGENCIAS_IPIRow() As DIVERGENCIAS_IPIRow
            Return CType(Me.NewRow,DIVERGENCIAS_IPIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DIVERGENCIAS_IPIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DIVERGENCIAS_IPIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DIVERGENCIAS_IPIRowChanged(Me, New DIVERGENCIAS_IPIRowChangeEvent(CType(e.Row,DIVERGENCIAS_IPIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DIVERGENCIAS_IPIRowChanging(Me, New DIVERGENCIAS_IPIRowChangeEvent(CType(e.Row,DIVERGENCIAS_IPIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DIVERGENCIAS_IPIRowDeleted(Me, New DIVERGENCIAS_IPIRowChangeEvent(CType(e.Row,DIVERGENCIAS_IPIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DIVERGENCIAS_IPIRowDeleting(Me, New DIVERGENCIAS_IPIRowChangeEvent(CType(e.Row,DIVERGENCIAS_IPIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDIVERGENCIAS_IPIRow(ByVal row As DIVERGENCIAS_IPIRow)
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
            attribute2.FixedValue = "DIVERGENCIAS_IPIDataTable"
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
    Partial Public Class NFEEventosDataTable
        Inherits Global.System.Data.TypedTableBase(Of NFEEventosRow)
        
        Private columnSER As Global.System.Data.DataColumn
        
        Private columnDT_DOC As Global.System.Data.DataColumn
        
        Private columnNUM_DOC As Global.System.Data.DataColumn
        
        Private columnCOD_PART As Global.System.Data.DataColumn
        
        Private columnR150_PART_NOME As Global.System.Data.DataColumn
        
        Private columnR150_PART_UF As Global.System.Data.DataColumn
        
        Private columnVL_DOC As Global.System.Data.DataColumn
        
        Private columnDataHoraEvento As Global.System.Data.DataColumn
        
        Private columnDescricaoEvento As Global.System.Data.DataColumn
        
        Private columnDataHoraConsultaEventoRobo As Global.System.Data.DataColumn
        
        Private columnUsuarioDaManifestacao As Global.System.Data.DataColumn
        
        Private columnDiasDoEventoPosEmissao As Global.System.Data.DataColumn
        
        Private columnCNPJCPFEmitente As Global.System.Data.DataColumn
        
        Private columnRazaoSocialEmitente As Global.System.Data.DataColumn
        
        Private columnUFEmitente As Global.System.Data.DataColumn
        
        Private columnCOD_SIT As Global.System.Data.DataColumn
        
        Private columnJustificativa As Global.System.Data.DataColumn
        
        Private columnValidada As Global.System.Data.DataColumn
        
        Private columnDataHoraApuracao As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "NFEEventos"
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
        Public ReadOnly Property SERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DT_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDT_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUM_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_PARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_PART
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R150_PART_NOMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR150_PART_NOME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R150_PART_UFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR150_PART_UF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataHoraEventoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataHoraEvento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescricaoEventoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescricaoEvento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataHoraConsultaEventoRoboColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataHoraConsultaEventoRobo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UsuarioDaManifestacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUsuarioDaManifestacao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DiasDoEventoPosEmissaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDiasDoEventoPosEmissao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CNPJCPFEmitenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNPJCPFEmitente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RazaoSocialEmitenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRazaoSocialEmitente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UFEmitenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUFEmitente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_SITColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_SIT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JustificativaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJustificativa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValidadaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValidada
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataHoraApuracaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataHoraApuracao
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As NFEEventosRow
            Get
                Return CType(Me.Rows(index),NFEEventosRow)
            End Get
        End Property
        
        Public Event NFEEventosRowChanging As NFEEventosRowChangeEventHandler
        
        Public Event NFEEventosRowChanged As NFEEventosRowChangeEventHandler
        
        Public Event NFEEventosRowDeleting As NFEEventosRowChangeEventHandler
        
        Public Event NFEEventosRowDeleted As NFEEventosRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddNFEEventosRow(ByVal row As NFEEventosRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddNFEEventosRow( _
                    ByVal SER As String,  _
                    ByVal DT_DOC As Date,  _
                    ByVal NUM_DOC As String,  _
                    ByVal COD_PART As String,  _
                    ByVal R150_PART_NOME As String,  _
                    ByVal R150_PART_UF As String,  _
                    ByVal VL_DOC As Decimal,  _
                    ByVal DataHoraEvento As Date,  _
                    ByVal DescricaoEvento As String,  _
                    ByVal DataHoraConsultaEventoRobo As Date,  _
                    ByVal UsuarioDaManifestacao As String,  _
                    ByVal DiasDoEventoPosEmissao As String,  _
                    ByVal CNPJCPFEmitente As String,  _
                    ByVal RazaoSocialEmitente As String,  _
                    ByVal UFEmitente As String,  _
                    ByVal COD_SIT As String,  _
                    ByVal Justificativa As String,  _
                    ByVal Validada As String,  _
                    ByVal DataHoraApuracao As Date) As NFEEventosRow
            Dim rowNFEEventosRow As NFEEventosRow = CType(Me.NewRow,NFEEventosRow)
            Dim columnValuesArray() As Object = New Object() {SER, DT_DOC, NUM_DOC, COD_PART, R150_PART_NOME, R150_PART_UF, VL_DOC, DataHoraEvento, DescricaoEvento, DataHoraConsultaEventoRobo, UsuarioDaManifestacao, DiasDoEventoPosEmissao, CNPJCPFEmitente, RazaoSocialEmitente, UFEmitente, COD_SIT, Justificativa, Validada, DataHoraApuracao}
            rowNFEEventosRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowNFEEventosRow)
            Return rowNFEEventosRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As NFEEventosDataTable = CType(MyBase.Clone,NFEEventosDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New NFEEventosDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSER = MyBase.Columns("SER")
            Me.columnDT_DOC = MyBase.Columns("DT_DOC")
            Me.columnNUM_DOC = MyBase.Columns("NUM_DOC")
            Me.columnCOD_PART = MyBase.Columns("COD_PART")
            Me.columnR150_PART_NOME = MyBase.Columns("R150_PART_NOME")
            Me.columnR150_PART_UF = MyBase.Columns("R150_PART_UF")
            Me.columnVL_DOC = MyBase.Columns("VL_DOC")
            Me.columnDataHoraEvento = MyBase.Columns("DataHoraEvento")
            Me.columnDescricaoEvento = MyBase.Columns("DescricaoEvento")
            Me.columnDataHoraConsultaEventoRobo = MyBase.Columns("DataHoraConsultaEventoRobo")
            Me.columnUsuarioDaManifestacao = MyBase.Columns("UsuarioDaManifestacao")
            Me.columnDiasDoEventoPosEmissao = MyBase.Columns("DiasDoEventoPosEmissao")
            Me.columnCNPJCPFEmitente = MyBase.Columns("CNPJCPFEmitente")
            Me.columnRazaoSocialEmitente = MyBase.Columns("RazaoSocialEmitente")
            Me.columnUFEmitente = MyBase.Columns("UFEmitente")
            Me.columnCOD_SIT = MyBase.Columns("COD_SIT")
            Me.columnJustificativa = MyBase.Columns("Justificativa")
            Me.columnValidada = MyBase.Columns("Validada")
            Me.columnDataHoraApuracao = MyBase.Columns("DataHoraApuracao")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSER = New Global.System.Data.DataColumn("SER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSER)
            Me.columnDT_DOC = New Global.System.Data.DataColumn("DT_DOC", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDT_DOC)
            Me.columnNUM_DOC = New Global.System.Data.DataColumn("NUM_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_DOC)
            Me.columnCOD_PART = New Global.System.Data.DataColumn("COD_PART", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_PART)
            Me.columnR150_PART_NOME = New Global.System.Data.DataColumn("R150_PART_NOME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR150_PART_NOME)
            Me.columnR150_PART_UF = New Global.System.Data.DataColumn("R150_PART_UF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR150_PART_UF)
            Me.columnVL_DOC = New Global.System.Data.DataColumn("VL_DOC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_DOC)
            Me.columnDataHoraEvento = New Global.System.Data.DataColumn("DataHoraEvento", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraEvento)
            Me.columnDescricaoEvento = New Global.System.Data.DataColumn("DescricaoEvento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescricaoEvento)
            Me.columnDataHoraConsultaEventoRobo = New Global.System.Data.DataColumn("DataHoraConsultaEventoRobo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraConsultaEventoRobo)
            Me.columnUsuarioDaManifestacao = New Global.System.Data.DataColumn("UsuarioDaManifestacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsuarioDaManifestacao)
            Me.columnDiasDoEventoPosEmissao = New Global.System.Data.DataColumn("DiasDoEventoPosEmissao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiasDoEventoPosEmissao)
            Me.columnCNPJCPFEmitente = New Global.System.Data.DataColumn("CNPJCPFEmitente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNPJCPFEmitente)
            Me.columnRazaoSocialEmitente = New Global.System.Data.DataColumn("RazaoSocialEmitente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRazaoSocialEmitente)
            Me.columnUFEmitente = New Global.System.Data.DataColumn("UFEmitente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUFEmitente)
            Me.columnCOD_SIT = New Global.System.Data.DataColumn("COD_SIT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_SIT)
            Me.columnJustificativa = New Global.System.Data.DataColumn("Justificativa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJustificativa)
            Me.columnValidada = New Global.System.Data.DataColumn("Validada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValidada)
            Me.columnDataHoraApuracao = New Global.System.Data.DataColumn("DataHoraApuracao", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraApuracao)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewNFEEventosRow() As NFEEventosRow
            Return CType(Me.NewRow,NFEEventosRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New NFEEventosRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(NFEEventosRow)
        End Function
        
    End Class
    
End Class

Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ITENSDataTable
        Inherits Global.System.Data.TypedTableBase(Of ITENSRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CFOPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFOP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_OPRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_OPR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_BC_ICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_BC_ICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_ICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_ICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_BC_ICMS_STColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_BC_ICMS_ST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_ICMS_STColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_ICMS_ST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_RED_BCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_RED_BC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_IPIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_IPI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ENTR_SAIDAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnENTR_SAIDA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LINHAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLINHA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRICAOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRICAO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NROCAMPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNROCAMPO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VALORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALOR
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ITENSRow
            Get
                Return CType(Me.Rows(index),ITENSRow)
            End Get
        End Property
        
        Public Event ITENSRowChanging As ITENSRowChangeEventHandler
        
        Public Event ITENSRowChanged As ITENSRowChangeEventHandler
        
        Public Event ITENSRowDeleting As ITENSRowChangeEventHandler
        
        Public Event ITENSRowDeleted As ITENSRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddITENSRow(ByVal row As ITENSRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddITENSRow( _
                    ByVal CFOP As String,  _
                    ByVal VL_OPR As String,  _
                    ByVal VL_BC_ICMS As String,  _
                    ByVal VL_ICMS As String,  _
                    ByVal VL_BC_ICMS_ST As String,  _
                    ByVal VL_ICMS_ST As String,  _
                    ByVal VL_RED_BC As String,  _
                    ByVal VL_IPI As String,  _
                    ByVal ENTR_SAIDA As String,  _
                    ByVal UF As String,  _
                    ByVal LINHA As String,  _
                    ByVal DESCRICAO As String,  _
                    ByVal NROCAMPO As String,  _
                    ByVal VALOR As String) As ITENSRow
            Dim rowITENSRow As ITENSRow = CType(Me.NewRow,ITENSRow)
            Dim columnValuesArray() As Object = New Object() {CFOP, VL_OPR, VL_BC_ICMS, VL_ICMS, VL_BC_ICMS_ST, VL_ICMS_ST, VL_RED_BC, VL_IPI, ENTR_SAIDA, UF, LINHA, DESCRICAO, NROCAMPO, VALOR}
            rowITENSRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowITENSRow)
            Return rowITENSRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ITENSDataTable = CType(MyBase.Clone,ITENSDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ITENSDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCFOP = MyBase.Columns("CFOP")
            Me.columnVL_OPR = MyBase.Columns("VL_OPR")
            Me.columnVL_BC_ICMS = MyBase.Columns("VL_BC_ICMS")
            Me.columnVL_ICMS = MyBase.Columns("VL_ICMS")
            Me.columnVL_BC_ICMS_ST = MyBase.Columns("VL_BC_ICMS_ST")
            Me.columnVL_ICMS_ST = MyBase.Columns("VL_ICMS_ST")
            Me.columnVL_RED_BC = MyBase.Columns("VL_RED_BC")
            Me.columnVL_IPI = MyBase.Columns("VL_IPI")
            Me.columnENTR_SAIDA = MyBase.Columns("ENTR_SAIDA")
            Me.columnUF = MyBase.Columns("UF")
            Me.columnLINHA = MyBase.Columns("LINHA")
            Me.columnDESCRICAO = MyBase.Columns("DESCRICAO")
            Me.columnNROCAMPO = MyBase.Columns("NROCAMPO")
            Me.columnVALOR = MyBase.Columns("VALOR")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCFOP = New Global.System.Data.DataColumn("CFOP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFOP)
            Me.columnVL_OPR = New Global.System.Data.DataColumn("VL_OPR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_OPR)
            Me.columnVL_BC_ICMS = New Global.System.Data.DataColumn("VL_BC_ICMS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_BC_ICMS)
            Me.columnVL_ICMS = New Global.System.Data.DataColumn("VL_ICMS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_ICMS)
            Me.columnVL_BC_ICMS_ST = New Global.System.Data.DataColumn("VL_BC_ICMS_ST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_BC_ICMS_ST)
            Me.columnVL_ICMS_ST = New Global.System.Data.DataColumn("VL_ICMS_ST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_ICMS_ST)
            Me.columnVL_RED_BC = New Global.System.Data.DataColumn("VL_RED_BC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_RED_BC)
            Me.columnVL_IPI = New Global.System.Data.DataColumn("VL_IPI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_IPI)
            Me.columnENTR_SAIDA = New Global.System.Data.DataColumn("ENTR_SAIDA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnENTR_SAIDA)
            Me.columnUF = New Global.System.Data.DataColumn("UF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUF)
            Me.columnLINHA = New Global.System.Data.DataColumn("LINHA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLINHA)
            Me.columnDESCRICAO = New Global.System.Data.DataColumn("DESCRICAO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRICAO)
            Me.columnNROCAMPO = New Global.System.Data.DataColumn("NROCAMPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNROCAMPO)
            Me.columnVALOR = New Global.System.Data.DataColumn("VALOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALOR)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewITENSRow() As ITENSRow
            Return CType(Me.NewRow,ITENSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ITENSRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ITENSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ITENSRowChanged(Me, New ITENSRowChangeEvent(CType(e.Row,ITENSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ITENSRowChanging(Me, New ITENSRowChangeEvent(CType(e.Row,ITENSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ITENSRowDeleted(Me, New ITENSRowChangeEvent(CType(e.Row,ITENSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ITENSRowDeleting(Me, New ITENSRowChangeEvent(CType(e.Row,ITENSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveITENSRow(ByVal row As ITENSRow)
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
            attribute2.FixedValue = "ITENSDataTable"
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
    Partial Public Class CONTABILISTADataTable
        Inherits Global.System.Data.TypedTableBase(Of CONTABILISTARow)
        
        Private columnRAZAOSOCIAL As Global.System.Data.DataColumn
        
        Private columnENDERECO As Global.System.Data.DataColumn
        
        Private columnNUMERO As Global.System.Data.DataColumn
        
        Private columnBAIRRO As Global.System.Data.DataColumn
        
        Private columnCIDADE As Global.System.Data.DataColumn
        
        Private columnUF As Global.System.Data.DataColumn
        
        Private columnCEP As Global.System.Data.DataColumn
        
        Private columnCNPJ As Global.System.Data.DataColumn
        
        Private columnCONTATO_NOME As Global.System.Data.DataColumn
        
        Private columnCONTATO_CRC As Global.System.Data.DataColumn
        
        Private columnCONTATO_CPF As Global.System.Data.DataColumn
        
        Private columnCONTATO_ENDERECO As Global.System.Data.DataColumn
        
        Private columnCONTATO_NUMERO As Global.System.Data.DataColumn
        
        Private columnCONTATO_BAIRRO As Global.System.Data.DataColumn
        
        Private columnCONTATO_CIDADE As Global.System.Data.DataColumn
        
        Private columnCONTATO_UF As Global.System.Data.DataColumn
        
        Private columnCONTATO_CEP As Global.System.Data.DataColumn
        
        Private columnCONTATO_COMPLEMENTO As Global.System.Data.DataColumn
        
        Private columnCONTATO_EMAIL As Global.System.Data.DataColumn
        
        Private columnCOMPLEMENTO As Global.System.Data.DataColumn
        
        Private columnINSCESTADUAL As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CONTABILISTA"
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
        Public ReadOnly Property RAZAOSOCIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRAZAOSOCIAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ENDERECOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnENDERECO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMEROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BAIRROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBAIRRO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CIDADEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCIDADE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CEPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCEP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CNPJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNPJ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONTATO_NOMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTATO_NOME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONTATO_CRCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTATO_CRC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONTATO_CPFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTATO_CPF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONTATO_ENDERECOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTATO_ENDERECO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONTATO_NUMEROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTATO_NUMERO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONTATO_BAIRROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTATO_BAIRRO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONTATO_CIDADEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTATO_CIDADE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONTATO_UFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTATO_UF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONTATO_CEPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTATO_CEP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONTATO_COMPLEMENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTATO_COMPLEMENTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONTATO_EMAILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTATO_EMAIL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMPLEMENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPLEMENTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property INSCESTADUALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINSCESTADUAL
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CONTABILISTARow
            Get
                Return CType(Me.Rows(index),CONTABILISTARow)
            End Get
        End Property
        
        Public Event CONTABILISTARowChanging As CONTABILISTARowChangeEventHandler
        
        Public Event CONTABILISTARowChanged As CONTABILISTARowChangeEventHandler
        
        Public Event CONTABILISTARowDeleting As CONTABILISTARowChangeEventHandler
        
        Public Event CONTABILISTARowDeleted As CONTABILISTARowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddCONTABILISTARow(ByVal row As CONTABILISTARow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddCONTABILISTARow( _
                    ByVal RAZAOSOCIAL As String,  _
                    ByVal ENDERECO As String,  _
                    ByVal NUMERO As String,  _
                    ByVal BAIRRO As String,  _
                    ByVal CIDADE As String,  _
                    ByVal UF As String,  _
                    ByVal CEP As String,  _
                    ByVal CNPJ As String,  _
                    ByVal CONTATO_NOME As String,  _
                    ByVal CONTATO_CRC As String,  _
                    ByVal CONTATO_CPF As String,  _
                    ByVal CONTATO_ENDERECO As String,  _
                    ByVal CONTATO_NUMERO As String,  _
                    ByVal CONTATO_BAIRRO As String,  _
                    ByVal CONTATO_CIDADE As String,  _
                    ByVal CONTATO_UF As String,  _
                    ByVal CONTATO_CEP As String,  _
                    ByVal CONTATO_COMPLEMENTO As String,  _
                    ByVal CONTATO_EMAIL As String,  _
                    ByVal COMPLEMENTO As String,  _
                    ByVal INSCESTADUAL As String) As CONTABILISTARow
            Dim rowCONTABILISTARow As CONTABILISTARow = CType(Me.NewRow,CONTABILISTARow)
            Dim columnValuesArray() As Object = New Object() {RAZAOSOCIAL, ENDERECO, NUMERO, BAIRRO, CIDADE, UF, CEP, CNPJ, CONTATO_NOME, CONTATO_CRC, CONTATO_CPF, CONTATO_ENDERECO, CONTATO_NUMERO, CONTATO_BAIRRO, CONTATO_CIDADE, CONTATO_UF, CONTATO_CEP, CONTATO_COMPLEMENTO, CONTATO_EMAIL, COMPLEMENTO, INSCESTADUAL}
            rowCONTABILISTARow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCONTABILISTARow)
            Return rowCONTABILISTARow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CONTABILISTADataTable = CType(MyBase.Clone,CONTABILISTADataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CONTABILISTADataTable()
        End Function
        
    End Class
    
End Class

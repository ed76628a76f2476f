Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DTE113DataTable
        Inherits Global.System.Data.TypedTableBase(Of DTE113Row)
        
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
            attribute2.FixedValue = "DTE113DataTable"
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
    Partial Public Class CIAP_ApropriacaoDataTable
        Inherits Global.System.Data.TypedTableBase(Of CIAP_ApropriacaoRow)
        
        Private columnCOL01 As Global.System.Data.DataColumn
        
        Private columnCOL02 As Global.System.Data.DataColumn
        
        Private columnCOL03 As Global.System.Data.DataColumn
        
        Private columnCOL04 As Global.System.Data.DataColumn
        
        Private columnCOL05 As Global.System.Data.DataColumn
        
        Private columnCOL06 As Global.System.Data.DataColumn
        
        Private columnCOL07 As Global.System.Data.DataColumn
        
        Private columnCOL08 As Global.System.Data.DataColumn
        
        Private columnCOL09 As Global.System.Data.DataColumn
        
        Private columnCOL10 As Global.System.Data.DataColumn
        
        Private columnCOL11 As Global.System.Data.DataColumn
        
        Private columnCOL12 As Global.System.Data.DataColumn
        
        Private columnCOL13 As Global.System.Data.DataColumn
        
        Private columnCOL14 As Global.System.Data.DataColumn
        
        Private columnCOL15 As Global.System.Data.DataColumn
        
        Private columnCOL16 As Global.System.Data.DataColumn
        
        Private columnCOL17 As Global.System.Data.DataColumn
        
        Private columnCOL18 As Global.System.Data.DataColumn
        
        Private columnCOL19 As Global.System.Data.DataColumn
        
        Private columnCOL20 As Global.System.Data.DataColumn
        
        Private columnCOL21 As Global.System.Data.DataColumn
        
        Private columnCOL22 As Global.System.Data.DataColumn
        
        Private columnCOL23 As Global.System.Data.DataColumn
        
        Private columnCOL24 As Global.System.Data.DataColumn
        
        Private columnCOL25 As Global.System.Data.DataColumn
        
        Private columnCOL26 As Global.System.Data.DataColumn
        
        Private columnCOL27 As Global.System.Data.DataColumn
        
        Private columnCOL28 As Global.System.Data.DataColumn
        
        Private columnCOL29 As Global.System.Data.DataColumn
        
        Private columnCOL30 As Global.System.Data.DataColumn
        
        Private columnCOL31 As Global.System.Data.DataColumn
        
        Private columnCOL32 As Global.System.Data.DataColumn
        
        Private columnCOL33 As Global.System.Data.DataColumn
        
        Private columnCOL34 As Global.System.Data.DataColumn
        
        Private columnCOL35 As Global.System.Data.DataColumn
        
        Private columnCOL36 As Global.System.Data.DataColumn
        
        Private columnCOL37 As Global.System.Data.DataColumn
        
        Private columnCOL38 As Global.System.Data.DataColumn
        
        Private columnCOL39 As Global.System.Data.DataColumn
        
        Private columnCOL40 As Global.System.Data.DataColumn
        
        Private columnCOL41 As Global.System.Data.DataColumn
        
        Private columnCOL42 As Global.System.Data.DataColumn
        
        Private columnCOL43 As Global.System.Data.DataColumn
        
        Private columnCOL44 As Global.System.Data.DataColumn
        
        Private columnCOL45 As Global.System.Data.DataColumn
        
        Private columnCOL46 As Global.System.Data.DataColumn
        
        Private columnCOL47 As Global.System.Data.DataColumn
        
        Private columnCOL48 As Global.System.Data.DataColumn
        
        Private columnFAT01 As Global.System.Data.DataColumn
        
        Private columnFAT02 As Global.System.Data.DataColumn
        
        Private columnFAT03 As Global.System.Data.DataColumn
        
        Private columnFAT04 As Global.System.Data.DataColumn
        
        Private columnFAT05 As Global.System.Data.DataColumn
        
        Private columnFAT06 As Global.System.Data.DataColumn
        
        Private columnFAT07 As Global.System.Data.DataColumn
        
        Private columnFAT08 As Global.System.Data.DataColumn
        
        Private columnFAT09 As Global.System.Data.DataColumn
        
        Private columnFAT10 As Global.System.Data.DataColumn
        
        Private columnFAT11 As Global.System.Data.DataColumn
        
        Private columnFAT12 As Global.System.Data.DataColumn
        
        Private columnFAT13 As Global.System.Data.DataColumn
        
        Private columnFAT14 As Global.System.Data.DataColumn
        
        Private columnFAT15 As Global.System.Data.DataColumn
        
        Private columnFAT16 As Global.System.Data.DataColumn
        
        Private columnFAT17 As Global.System.Data.DataColumn
        
        Private columnFAT18 As Global.System.Data.DataColumn
        
        Private columnFAT19 As Global.System.Data.DataColumn
        
        Private columnFAT20 As Global.System.Data.DataColumn
        
        Private columnFAT21 As Global.System.Data.DataColumn
        
        Private columnFAT22 As Global.System.Data.DataColumn
        
        Private columnFAT23 As Global.System.Data.DataColumn
        
        Private columnFAT24 As Global.System.Data.DataColumn
        
        Private columnFAT25 As Global.System.Data.DataColumn
        
        Private columnFAT26 As Global.System.Data.DataColumn
        
        Private columnFAT27 As Global.System.Data.DataColumn
        
        Private columnFAT28 As Global.System.Data.DataColumn
        
        Private columnFAT29 As Global.System.Data.DataColumn
        
        Private columnFAT30 As Global.System.Data.DataColumn
        
        Private columnFAT31 As Global.System.Data.DataColumn
        
        Private columnFAT32 As Global.System.Data.DataColumn
        
        Private columnFAT33 As Global.System.Data.DataColumn
        
        Private columnFAT34 As Global.System.Data.DataColumn
        
        Private columnFAT35 As Global.System.Data.DataColumn
        
        Private columnFAT36 As Global.System.Data.DataColumn
        
        Private columnFAT37 As Global.System.Data.DataColumn
        
        Private columnFAT38 As Global.System.Data.DataColumn
        
        Private columnFAT39 As Global.System.Data.DataColumn
        
        Private columnFAT40 As Global.System.Data.DataColumn
        
        Private columnFAT41 As Global.System.Data.DataColumn
        
        Private columnFAT42 As Global.System.Data.DataColumn
        
        Private columnFAT43 As Global.System.Data.DataColumn
        
        Private columnFAT44 As Global.System.Data.DataColumn
        
        Private columnFAT45 As Global.System.Data.DataColumn
        
        Private columnFAT46 As Global.System.Data.DataColumn
        
        Private columnFAT47 As Global.System.Data.DataColumn
        
        Private columnFAT48 As Global.System.Data.DataColumn
        
        Private columnCOD_IND_BEM As Global.System.Data.DataColumn
        
        Private columnCOD_PART As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CIAP_Apropriacao"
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
        Public ReadOnly Property COL01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL32
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL33
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL34
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL35
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL36
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL37
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL38
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL39
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL40
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL41
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL42
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL43
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL44
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL45
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL46
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL47
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COL48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOL48
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT32
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT33
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT34
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT35
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT36
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT37
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT38
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT39
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT40
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT41
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT42
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT43
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT44
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT45
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT46
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT47
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAT48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT48
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_IND_BEMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_IND_BEM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_PARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_PART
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CIAP_ApropriacaoRow
            Get
                Return CType(Me.Rows(index),CIAP_ApropriacaoRow)
            End Get
        End Property
        
        Public Event CIAP_ApropriacaoRowChanging As CIAP_ApropriacaoRowChangeEventHandler
        
        Public Event CIAP_ApropriacaoRowChanged As CIAP_ApropriacaoRowChangeEventHandler
        
        Public Event CIAP_ApropriacaoRowDeleting As CIAP_ApropriacaoRowChangeEventHandler
        
        Public Event CIAP_ApropriacaoRowDeleted As CIAP_ApropriacaoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddCIAP_ApropriacaoRow(ByVal row As CIAP_ApropriacaoRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class

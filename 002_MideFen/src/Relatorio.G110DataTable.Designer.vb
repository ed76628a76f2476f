Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class G110DataTable
        Inherits Global.System.Data.TypedTableBase(Of G110Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NRPARCELASAPROPRIARColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNRPARCELASAPROPRIAR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TIPO_MOVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_MOV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_PARC_PASSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_PARC_PASS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_IND_BEMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_IND_BEM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRICAOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRICAO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUM_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_DOC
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As G110Row
            Get
                Return CType(Me.Rows(index),G110Row)
            End Get
        End Property
        
        Public Event G110RowChanging As G110RowChangeEventHandler
        
        Public Event G110RowChanged As G110RowChangeEventHandler
        
        Public Event G110RowDeleting As G110RowChangeEventHandler
        
        Public Event G110RowDeleted As G110RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddG110Row(ByVal row As G110Row)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddG110Row(ByVal ANO As String, ByVal MES As String, ByVal CAIXAENTRADA As String, ByVal DESCCAIXAENTRADA As String, ByVal DT_INI As Date, ByVal DT_FIN As Date, ByVal VALORBEM As Decimal, ByVal DATAIMOBILIZACAOBEM As Date, ByVal VL_IMOB_ICMS_OP As Decimal, ByVal VL_IMOB_ICMS_ST As Decimal, ByVal VL_IMOB_ICMS_FRT As Decimal, ByVal VL_IMOB_ICMS_DIF As Decimal, ByVal NUM_PARC As Long, ByVal NRPARCELASAPROPRIAR As Long, ByVal TIPO_MOV As String, ByVal VL_PARC_PASS As Decimal, ByVal COD_IND_BEM As String, ByVal DESCRICAO As String, ByVal NUM_DOC As String) As G110Row
            Dim rowG110Row As G110Row = CType(Me.NewRow,G110Row)
            Dim columnValuesArray() As Object = New Object() {ANO, MES, CAIXAENTRADA, DESCCAIXAENTRADA, DT_INI, DT_FIN, VALORBEM, DATAIMOBILIZACAOBEM, VL_IMOB_ICMS_OP, VL_IMOB_ICMS_ST, VL_IMOB_ICMS_FRT, VL_IMOB_ICMS_DIF, NUM_PARC, NRPARCELASAPROPRIAR, TIPO_MOV, VL_PARC_PASS, COD_IND_BEM, DESCRICAO, NUM_DOC}
            rowG110Row.ItemArray = columnValuesArray
            Me.Rows.Add(rowG110Row)
            Return rowG110Row
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As G110DataTable = CType(MyBase.Clone,G110DataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New G110DataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnANO = MyBase.Columns("ANO")
            Me.columnMES = MyBase.Columns("MES")
            Me.columnCAIXAENTRADA = MyBase.Columns("CAIXAENTRADA")
            Me.columnDESCCAIXAENTRADA = MyBase.Columns("DESCCAIXAENTRADA")
            Me.columnDT_INI = MyBase.Columns("DT_INI")
            Me.columnDT_FIN = MyBase.Columns("DT_FIN")
            Me.columnVALORBEM = MyBase.Columns("VALORBEM")
            Me.columnDATAIMOBILIZACAOBEM = MyBase.Columns("DATAIMOBILIZACAOBEM")
            Me.columnVL_IMOB_ICMS_OP = MyBase.Columns("VL_IMOB_ICMS_OP")
            Me.columnVL_IMOB_ICMS_ST = MyBase.Columns("VL_IMOB_ICMS_ST")
            Me.columnVL_IMOB_ICMS_FRT = MyBase.Columns("VL_IMOB_ICMS_FRT")
            Me.columnVL_IMOB_ICMS_DIF = MyBase.Columns("VL_IMOB_ICMS_DIF")
            Me.columnNUM_PARC = MyBase.Columns("NUM_PARC")
            Me.columnNRPARCELASAPROPRIAR = MyBase.Columns("NRPARCELASAPROPRIAR")
            Me.columnTIPO_MOV = MyBase.Columns("TIPO_MOV")
            Me.columnVL_PARC_PASS = MyBase.Columns("VL_PARC_PASS")
            Me.columnCOD_IND_BEM = MyBase.Columns("COD_IND_BEM")
            Me.columnDESCRICAO = MyBase.Columns("DESCRICAO")
            Me.columnNUM_DOC = MyBase.Columns("NUM_DOC")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnANO = New Global.System.Data.DataColumn("ANO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANO)
            Me.columnMES = New Global.System.Data.DataColumn("MES", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMES)
            Me.columnCAIXAENTRADA = New Global.System.Data.DataColumn("CAIXAENTRADA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCAIXAENTRADA)
            Me.columnDESCCAIXAENTRADA = New Global.System.Data.DataColumn("DESCCAIXAENTRADA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCCAIXAENTRADA)
            Me.columnDT_INI = New Global.System.Data.DataColumn("DT_INI", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDT_INI)
            Me.columnDT_FIN = New Global.System.Data.DataColumn("DT_FIN", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDT_FIN)
            Me.columnVALORBEM = New Global.System.Data.DataColumn("VALORBEM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALORBEM)
            Me.columnDATAIMOBILIZACAOBEM = New Global.System.Data.DataColumn("DATAIMOBILIZACAOBEM", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATAIMOBILIZACAOBEM)
            Me.columnVL_IMOB_ICMS_OP = New Global.System.Data.DataColumn("VL_IMOB_ICMS_OP", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_IMOB_ICMS_OP)
            Me.columnVL_IMOB_ICMS_ST = New Global.System.Data.DataColumn("VL_IMOB_ICMS_ST", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_IMOB_ICMS_ST)
            Me.columnVL_IMOB_ICMS_FRT = New Global.System.Data.DataColumn("VL_IMOB_ICMS_FRT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_IMOB_ICMS_FRT)
            Me.columnVL_IMOB_ICMS_DIF = New Global.System.Data.DataColumn("VL_IMOB_ICMS_DIF", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_IMOB_ICMS_DIF)
            Me.columnNUM_PARC = New Global.System.Data.DataColumn("NUM_PARC", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_PARC)
            Me.columnNRPARCELASAPROPRIAR = New Global.System.Data.DataColumn("NRPARCELASAPROPRIAR", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNRPARCELASAPROPRIAR)
            Me.columnTIPO_MOV = New Global.System.Data.DataColumn("TIPO_MOV", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_MOV)
            Me.columnVL_PARC_PASS = New Global.System.Data.DataColumn("VL_PARC_PASS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_PARC_PASS)
            Me.columnCOD_IND_BEM = New Global.System.Data.DataColumn("COD_IND_BEM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_IND_BEM)
            Me.columnDESCRICAO = New Global.System.Data.DataColumn("DESCRICAO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRICAO)
            Me.columnNUM_DOC = New Global.System.Data.DataColumn("NUM_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_DOC)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewG110Row() As G110Row
            Return CType(Me.NewRow,G110Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New G110Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(G110Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.G110RowChangedEvent) Is Nothing) Then
                RaiseEvent G110RowChanged(Me, New G110RowChangeEvent(CType(e.Row,G110Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.G110RowChangingEvent) Is Nothing) Then
                RaiseEvent G110RowChanging(Me, New G110RowChangeEvent(CType(e.Row,G110Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.G110RowDeletedEvent) Is Nothing) Then
                RaiseEvent G110RowDeleted(Me, New G110RowChangeEvent(CType(e.Row,G110Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.G110RowDeletingEvent) Is Nothing) Then
                RaiseEvent G110RowDeleting(Me, New G110RowChangeEvent(CType(e.Row,G110Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveG110Row(ByVal row As G110Row)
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
            attribute2.FixedValue = "G110DataTable"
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
    Partial Public Class Tabela1DataTable
        Inherits Global.System.Data.TypedTableBase(Of Tabela1Row)
        
        Private columnData As Global.System.Data.DataColumn
        
        Private columnValor As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Tabela1"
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
        Public ReadOnly Property DataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnData
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValor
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As Tabela1Row
            Get
                Return CType(Me.Rows(index),Tabela1Row)
            End Get
        End Property
        
        Public Event Tabela1RowChanging As Tabela1RowChangeEventHandler
        
        Public Event Tabela1RowChanged As Tabela1RowChangeEventHandler
        
        Public Event Tabela1RowDeleting As Tabela1RowChangeEventHandler
        
        Public Event Tabela1RowDeleted As Tabela1RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTabela1Row(ByVal row As Tabela1Row)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTabela1Row(ByVal Data As String, ByVal Valor As String) As Tabela1Row
            Dim rowTabela1Row As Tabela1Row = CType(Me.NewRow,Tabela1Row)
            Dim columnValuesArray() As Object = New Object() {Data, Valor}
            rowTabela1Row.ItemArray = columnValuesArray
            Me.Rows.Add(rowTabela1Row)
            Return rowTabela1Row
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Tabela1DataTable = CType(MyBase.Clone,Tabela1DataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Tabela1DataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnData = MyBase.Columns("Data")
            Me.columnValor = MyBase.Columns("Valor")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnData = New Global.System.Data.DataColumn("Data", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnData)
            Me.columnValor = New Global.System.Data.DataColumn("Valor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValor)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTabela1Row() As Tabela1Row
            Return CType(Me.NewRow,Tabela1Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Tabela1Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Tabela1Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Tabela1RowChangedEvent) Is Nothing) Then
                RaiseEvent Tabela1RowChanged(Me, New Tabela1RowChangeEvent(CType(e.Row,Tabela1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Tabela1RowChangingEvent) Is Nothing) Then
                RaiseEvent Tabela1RowChanging(Me, New Tabela1RowChangeEvent(CType(e.Row,Tabela1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Tabela1RowDeletedEvent) Is Nothing) Then
                RaiseEvent Tabela1RowDeleted(Me, New Tabela1RowChangeEvent(CType(e.Row,Tabela1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Tabela1RowDeletingEvent) Is Nothing) Then
                RaiseEvent Tabela1RowDeleting(Me, New Tabela1RowChangeEvent(CType(e.Row,Tabela1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTabela1Row(ByVal row As Tabela1Row)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RelNFEntradasRecebidasDORMENIADataTable
        Inherits Global.System.Data.TypedTableBase(Of RelNFEntradasRecebidasDORMENIARow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RelNFEntradasRecebidasDORMENIARowDeleting(Me, New RelNFEntradasRecebidasDORMENIARowChangeEvent(CType(e.Row,RelNFEntradasRecebidasDORMENIARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRelNFEntradasRecebidasDORMENIARow(ByVal row As RelNFEntradasRecebidasDORMENIARow)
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
            attribute2.FixedValue = "RelNFEntradasRecebidasDORMENIADataTable"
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
    Public Class FEEFDataTable
        Inherits Global.System.Data.TypedTableBase(Of FEEFRow)
        
        Private columnCOD_ITEM As Global.System.Data.DataColumn
        
        Private columnDescricao As Global.System.Data.DataColumn
        
        Private columnValorContabil As Global.System.Data.DataColumn
        
        Private columnCST As Global.System.Data.DataColumn
        
        Private columnBaseICMS As Global.System.Data.DataColumn
        
        Private columnAliqICMS_Reduc As Global.System.Data.DataColumn
        
        Private columnAliqICMS_Integral As Global.System.Data.DataColumn
        
        Private columnValorICMS_Reduc As Global.System.Data.DataColumn
        
        Private columnValorICMS_Integral As Global.System.Data.DataColumn
        
        Private columnBaseCalculo_FEEF As Global.System.Data.DataColumn
        
        Private columnValorICMS_FEEF As Global.System.Data.DataColumn
        
        Private columnLei As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FEEF"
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
        Public ReadOnly Property COD_ITEMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_ITEM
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
        Public ReadOnly Property CSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BaseICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBaseICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AliqICMS_ReducColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAliqICMS_Reduc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AliqICMS_IntegralColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAliqICMS_Integral
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorICMS_ReducColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorICMS_Reduc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorICMS_IntegralColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorICMS_Integral
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BaseCalculo_FEEFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBaseCalculo_FEEF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorICMS_FEEFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorICMS_FEEF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LeiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLei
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As FEEFRow
            Get
                Return CType(Me.Rows(index),FEEFRow)
            End Get
        End Property
        
        Public Event FEEFRowChanging As FEEFRowChangeEventHandler
        
        Public Event FEEFRowChanged As FEEFRowChangeEventHandler
        
        Public Event FEEFRowDeleting As FEEFRowChangeEventHandler
        
        Public Event FEEFRowDeleted As FEEFRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddFEEFRow(ByVal row As FEEFRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddFEEFRow(ByVal COD_ITEM As String, ByVal Descricao As String, ByVal ValorContabil As String, ByVal CST As String, ByVal BaseICMS As Decimal, ByVal AliqICMS_Reduc As Decimal, ByVal AliqICMS_Integral As Decimal, ByVal ValorICMS_Reduc As Decimal, ByVal ValorICMS_Integral As Decimal, ByVal BaseCalculo_FEEF As Decimal, ByVal ValorICMS_FEEF As Decimal, ByVal Lei As String) As FEEFRow
            Dim rowFEEFRow As FEEFRow = CType(Me.NewRow,FEEFRow)
            Dim columnValuesArray() As Object = New Object() {COD_ITEM, Descricao, ValorContabil, CST, BaseICMS, AliqICMS_Reduc, AliqICMS_Integral, ValorICMS_Reduc, ValorICMS_Integral, BaseCalculo_FEEF, ValorICMS_FEEF, Lei}
            rowFEEFRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFEEFRow)
            Return rowFEEFRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FEEFDataTable = CType(MyBase.Clone,FEEFDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FEEFDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCOD_ITEM = MyBase.Columns("COD_ITEM")
            Me.columnDescricao = MyBase.Columns("Descricao")
            Me.columnValorContabil = MyBase.Columns("ValorContabil")
            Me.columnCST = MyBase.Columns("CST")
            Me.columnBaseICMS = MyBase.Columns("BaseICMS")
            Me.columnAliqICMS_Reduc = MyBase.Columns("AliqICMS_Reduc")
            Me.columnAliqICMS_Integral = MyBase.Columns("AliqICMS_Integral")
            Me.columnValorICMS_Reduc = MyBase.Columns("ValorICMS_Reduc")
            Me.columnValorICMS_Integral = MyBase.Columns("ValorICMS_Integral")
            Me.columnBaseCalculo_FEEF = MyBase.Columns("BaseCalculo_FEEF")
            Me.columnValorICMS_FEEF = MyBase.Columns("ValorICMS_FEEF")
            Me.columnLei = MyBase.Columns("Lei")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCOD_ITEM = New Global.System.Data.DataColumn("COD_ITEM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_ITEM)
            Me.columnDescricao = New Global.System.Data.DataColumn("Descricao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescricao)
            Me.columnValorContabil = New Global.System.Data.DataColumn("ValorContabil", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorContabil)
            Me.columnCST = New Global.System.Data.DataColumn("CST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCST)
            Me.columnBaseICMS = New Global.System.Data.DataColumn("BaseICMS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBaseICMS)
            Me.columnAliqICMS_Reduc = New Global.System.Data.DataColumn("AliqICMS_Reduc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAliqICMS_Reduc)
            Me.columnAliqICMS_Integral = New Global.System.Data.DataColumn("AliqICMS_Integral", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAliqICMS_Integral)
            Me.columnValorICMS_Reduc = New Global.System.Data.DataColumn("ValorICMS_Reduc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorICMS_Reduc)
            Me.columnValorICMS_Integral = New Global.System.Data.DataColumn("ValorICMS_Integral", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorICMS_Integral)
            Me.columnBaseCalculo_FEEF = New Global.System.Data.DataColumn("BaseCalculo_FEEF", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBaseCalculo_FEEF)
            Me.columnValorICMS_FEEF = New Global.System.Data.DataColumn("ValorICMS_FEEF", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorICMS_FEEF)
            Me.columnLei = New Global.System.Data.DataColumn("Lei", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLei)
            Me.columnAliqICMS_Reduc.Caption = "AliqICMS_CADPROD"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewFEEFRow() As FEEFRow
            Return CType(Me.NewRow,FEEFRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FEEFRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FEEFRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent FEEFRowChanged(Me, New FEEFRowChangeEvent(CType(e.Row,FEEFRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent FEEFRowChanging(Me, New FEEFRowChangeEvent(CType(e.Row,FEEFRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent FEEFRowDeleted(Me, New FEEFRowChangeEvent(CType(e.Row,FEEFRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent FEEFRowDeleting(Me, New FEEFRowChangeEvent(CType(e.Row,FEEFRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveFEEFRow(ByVal row As FEEFRow)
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
            attribute2.FixedValue = "FEEFDataTable"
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
    Partial Public Class G110DataTable
        Inherits Global.System.Data.TypedTableBase(Of G110Row)
        
        Private columnANO As Global.System.Data.DataColumn
        
        Private columnMES As Global.System.Data.DataColumn
        
        Private columnCAIXAENTRADA As Global.System.Data.DataColumn
        
        Private columnDESCCAIXAENTRADA As Global.System.Data.DataColumn
        
        Private columnDT_INI As Global.System.Data.DataColumn
        
        Private columnDT_FIN As Global.System.Data.DataColumn
        
        Private columnVALORBEM As Global.System.Data.DataColumn
        
        Private columnDATAIMOBILIZACAOBEM As Global.System.Data.DataColumn
        
        Private columnVL_IMOB_ICMS_OP As Global.System.Data.DataColumn
        
        Private columnVL_IMOB_ICMS_ST As Global.System.Data.DataColumn
        
        Private columnVL_IMOB_ICMS_FRT As Global.System.Data.DataColumn
        
        Private columnVL_IMOB_ICMS_DIF As Global.System.Data.DataColumn
        
        Private columnNUM_PARC As Global.System.Data.DataColumn
        
        Private columnNRPARCELASAPROPRIAR As Global.System.Data.DataColumn
        
        Private columnTIPO_MOV As Global.System.Data.DataColumn
        
        Private columnVL_PARC_PASS As Global.System.Data.DataColumn
        
        Private columnCOD_IND_BEM As Global.System.Data.DataColumn
        
        Private columnDESCRICAO As Global.System.Data.DataColumn
        
        Private columnNUM_DOC As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "G110"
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
        Public ReadOnly Property ANOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnANO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMES
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CAIXAENTRADAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCAIXAENTRADA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCCAIXAENTRADAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCCAIXAENTRADA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DT_INIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDT_INI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DT_FINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDT_FIN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VALORBEMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALORBEM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATAIMOBILIZACAOBEMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATAIMOBILIZACAOBEM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_IMOB_ICMS_OPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_IMOB_ICMS_OP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_IMOB_ICMS_STColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_IMOB_ICMS_ST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_IMOB_ICMS_FRTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_IMOB_ICMS_FRT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_IMOB_ICMS_DIFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_IMOB_ICMS_DIF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUM_PARCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_PARC
            End Get
        End Property
        
    End Class
    
End Class

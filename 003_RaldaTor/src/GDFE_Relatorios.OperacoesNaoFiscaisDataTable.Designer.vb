Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_OperacoesNaoFiscaisDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_OperacoesNaoFiscaisRow)
        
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
        Public ReadOnly Property Vl_RecargaCelularColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVl_RecargaCelular
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Vl_RecargaCelularCancColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVl_RecargaCelularCanc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Vl_CupomFiscalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVl_CupomFiscal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Vl_CupomFiscalCancColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVl_CupomFiscalCanc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Vl_TotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVl_Total
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataMovimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataMovimento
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As GDFE_OperacoesNaoFiscaisRow
            Get
                Return CType(Me.Rows(index),GDFE_OperacoesNaoFiscaisRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGDFE_OperacoesNaoFiscaisRow(ByVal row As GDFE_OperacoesNaoFiscaisRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGDFE_OperacoesNaoFiscaisRow(ByVal NroFabricacao As String, ByVal PDV As String, ByVal Vl_RecargaCelular As Decimal, ByVal Vl_RecargaCelularCanc As Decimal, ByVal Vl_CupomFiscal As Decimal, ByVal Vl_CupomFiscalCanc As Decimal, ByVal Vl_Total As Decimal, ByVal DataMovimento As String) As GDFE_OperacoesNaoFiscaisRow
            Dim rowGDFE_OperacoesNaoFiscaisRow As GDFE_OperacoesNaoFiscaisRow = CType(Me.NewRow,GDFE_OperacoesNaoFiscaisRow)
            Dim columnValuesArray() As Object = New Object() {NroFabricacao, PDV, Vl_RecargaCelular, Vl_RecargaCelularCanc, Vl_CupomFiscal, Vl_CupomFiscalCanc, Vl_Total, DataMovimento}
            rowGDFE_OperacoesNaoFiscaisRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGDFE_OperacoesNaoFiscaisRow)
            Return rowGDFE_OperacoesNaoFiscaisRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GDFE_OperacoesNaoFiscaisDataTable = CType(MyBase.Clone,GDFE_OperacoesNaoFiscaisDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GDFE_OperacoesNaoFiscaisDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNroFabricacao = MyBase.Columns("NroFabricacao")
            Me.columnPDV = MyBase.Columns("PDV")
            Me.columnVl_RecargaCelular = MyBase.Columns("Vl_RecargaCelular")
            Me.columnVl_RecargaCelularCanc = MyBase.Columns("Vl_RecargaCelularCanc")
            Me.columnVl_CupomFiscal = MyBase.Columns("Vl_CupomFiscal")
            Me.columnVl_CupomFiscalCanc = MyBase.Columns("Vl_CupomFiscalCanc")
            Me.columnVl_Total = MyBase.Columns("Vl_Total")
            Me.columnDataMovimento = MyBase.Columns("DataMovimento")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNroFabricacao = New Global.System.Data.DataColumn("NroFabricacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNroFabricacao)
            Me.columnPDV = New Global.System.Data.DataColumn("PDV", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDV)
            Me.columnVl_RecargaCelular = New Global.System.Data.DataColumn("Vl_RecargaCelular", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVl_RecargaCelular)
            Me.columnVl_RecargaCelularCanc = New Global.System.Data.DataColumn("Vl_RecargaCelularCanc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVl_RecargaCelularCanc)
            Me.columnVl_CupomFiscal = New Global.System.Data.DataColumn("Vl_CupomFiscal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVl_CupomFiscal)
            Me.columnVl_CupomFiscalCanc = New Global.System.Data.DataColumn("Vl_CupomFiscalCanc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVl_CupomFiscalCanc)
            Me.columnVl_Total = New Global.System.Data.DataColumn("Vl_Total", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVl_Total)
            Me.columnDataMovimento = New Global.System.Data.DataColumn("DataMovimento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMovimento)
            Me.columnVl_RecargaCelular.DefaultValue = CType(0,Decimal)
            Me.columnVl_RecargaCelularCanc.DefaultValue = CType(0,Decimal)
            Me.columnVl_CupomFiscal.DefaultValue = CType(0,Decimal)
            Me.columnVl_CupomFiscalCanc.DefaultValue = CType(0,Decimal)
            Me.columnVl_Total.DefaultValue = CType(0,Decimal)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGDFE_OperacoesNaoFiscaisRow() As GDFE_OperacoesNaoFiscaisRow
            Return CType(Me.NewRow,GDFE_OperacoesNaoFiscaisRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GDFE_OperacoesNaoFiscaisRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GDFE_OperacoesNaoFiscaisRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent GDFE_OperacoesNaoFiscaisRowChanged(Me, New GDFE_OperacoesNaoFiscaisRowChangeEvent(CType(e.Row,GDFE_OperacoesNaoFiscaisRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent GDFE_OperacoesNaoFiscaisRowChanging(Me, New GDFE_OperacoesNaoFiscaisRowChangeEvent(CType(e.Row,GDFE_OperacoesNaoFiscaisRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent GDFE_OperacoesNaoFiscaisRowDeleted(Me, New GDFE_OperacoesNaoFiscaisRowChangeEvent(CType(e.Row,GDFE_OperacoesNaoFiscaisRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent GDFE_OperacoesNaoFiscaisRowDeleting(Me, New GDFE_OperacoesNaoFiscaisRowChangeEvent(CType(e.Row,GDFE_OperacoesNaoFiscaisRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGDFE_OperacoesNaoFiscaisRow(ByVal row As GDFE_OperacoesNaoFiscaisRow)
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
            attribute2.FixedValue = "GDFE_OperacoesNaoFiscaisDataTable"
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
    Partial Public Class GDFE_OperacoesNaoFiscaisSUBDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_OperacoesNaoFiscaisSUBRow)
        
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
            Me.TableName = "GDFE_OperacoesNaoFiscaisSUB"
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
        Public ReadOnly Property Vl_RecargaCelularColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVl_RecargaCelular
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Vl_RecargaCelularCancColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVl_RecargaCelularCanc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Vl_CupomFiscalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVl_CupomFiscal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Vl_CupomFiscalCancColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVl_CupomFiscalCanc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Vl_TotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVl_Total
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataMovimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataMovimento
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As GDFE_OperacoesNaoFiscaisSUBRow
            Get
                Return CType(Me.Rows(index),GDFE_OperacoesNaoFiscaisSUBRow)
            End Get
        End Property
        
        Public Event GDFE_OperacoesNaoFiscaisSUBRowChanging As GDFE_OperacoesNaoFiscaisSUBRowChangeEventHandler
        
        Public Event GDFE_OperacoesNaoFiscaisSUBRowChanged As GDFE_OperacoesNaoFiscaisSUBRowChangeEventHandler
        
        Public Event GDFE_OperacoesNaoFiscaisSUBRowDeleting As GDFE_OperacoesNaoFiscaisSUBRowChangeEventHandler
        
        Public Event GDFE_OperacoesNaoFiscaisSUBRowDeleted As GDFE_OperacoesNaoFiscaisSUBRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGDFE_OperacoesNaoFiscaisSUBRow(ByVal row As GDFE_OperacoesNaoFiscaisSUBRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGDFE_OperacoesNaoFiscaisSUBRow(ByVal NroFabricacao As String, ByVal PDV As String, ByVal Vl_RecargaCelular As Decimal, ByVal Vl_RecargaCelularCanc As Decimal, ByVal Vl_CupomFiscal As Decimal, ByVal Vl_CupomFiscalCanc As Decimal, ByVal Vl_Total As Decimal, ByVal DataMovimento As String) As GDFE_OperacoesNaoFiscaisSUBRow
            Dim rowGDFE_OperacoesNaoFiscaisSUBRow As GDFE_OperacoesNaoFiscaisSUBRow = CType(Me.NewRow,GDFE_OperacoesNaoFiscaisSUBRow)
            Dim columnValuesArray() As Object = New Object() {NroFabricacao, PDV, Vl_RecargaCelular, Vl_RecargaCelularCanc, Vl_CupomFiscal, Vl_CupomFiscalCanc, Vl_Total, DataMovimento}
            rowGDFE_OperacoesNaoFiscaisSUBRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGDFE_OperacoesNaoFiscaisSUBRow)
            Return rowGDFE_OperacoesNaoFiscaisSUBRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GDFE_OperacoesNaoFiscaisSUBDataTable = CType(MyBase.Clone,GDFE_OperacoesNaoFiscaisSUBDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GDFE_OperacoesNaoFiscaisSUBDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNroFabricacao = MyBase.Columns("NroFabricacao")
            Me.columnPDV = MyBase.Columns("PDV")
            Me.columnVl_RecargaCelular = MyBase.Columns("Vl_RecargaCelular")
            Me.columnVl_RecargaCelularCanc = MyBase.Columns("Vl_RecargaCelularCanc")
            Me.columnVl_CupomFiscal = MyBase.Columns("Vl_CupomFiscal")
            Me.columnVl_CupomFiscalCanc = MyBase.Columns("Vl_CupomFiscalCanc")
            Me.columnVl_Total = MyBase.Columns("Vl_Total")
            Me.columnDataMovimento = MyBase.Columns("DataMovimento")
        End Sub
        
    End Class
    
End Class
